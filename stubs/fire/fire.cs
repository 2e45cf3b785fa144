// Stand-in for gfx/fire.exe, the missing art that aide's "A propos" opens: a plain blank window.
using System.Windows.Forms;

class Fire
{
	static void Main()
	{
		Application.Run(new Form { Text = "Web'domotic" });
	}
}
