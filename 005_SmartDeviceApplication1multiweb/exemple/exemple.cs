// Exemple : Multiplie du service web, en appel direct puis par BeginMultiplie/EndMultiplie
using System;

class Exemple
{
	static void Main(string[] args)
	{
		SmartDeviceApplication1.multiweb.Service1 service = new SmartDeviceApplication1.multiweb.Service1();
		service.Url = args.Length > 0 ? args[0] : "http://localhost:8080/Service1.asmx";
		Console.WriteLine("6 x 7 = " + service.Multiplie(6, 7));
		IAsyncResult appel = service.BeginMultiplie(8, 9, null, null);
		Console.WriteLine("8 x 9 = " + service.EndMultiplie(appel));
	}
}
