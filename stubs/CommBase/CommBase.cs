// Stand-in for the relay card's serial library JH.CommBase, which no registry serves: only the
// members CarteSerie calls. "COMn:" is the device named by the environment variable COMn, else
// /dev/ttyS(n-1); its line is set with stty, and a background thread hands each byte read to
// OnRxChar. (Mono's SerialPort cannot open a pseudo-terminal.)
using System;
using System.Diagnostics;
using System.IO;
using System.Threading;

namespace JH.CommBase
{
	public class CommBase
	{
		public class CommBaseSettings
		{
			public string port = "COM1:";
			public int baudRate = 2400;
		}

		private FileStream ecriture;
		private FileStream lecture;

		protected virtual CommBaseSettings CommSettings()
		{
			return new CommBaseSettings();
		}

		protected virtual void OnRxChar(byte ch)
		{
		}

		public bool Open()
		{
			CommBaseSettings reglages = CommSettings();
			string nom = reglages.port.TrimEnd(':');
			string chemin = Environment.GetEnvironmentVariable(nom) ?? "/dev/ttyS" + (int.Parse(nom.Substring(3)) - 1);
			Process stty = Process.Start(new ProcessStartInfo("stty", "-F " + chemin + " " + reglages.baudRate + " raw -echo") { UseShellExecute = false });
			stty.WaitForExit();
			ecriture = new FileStream(chemin, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1);
			lecture = new FileStream(chemin, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1);
			Thread lecteur = new Thread(Lire) { IsBackground = true };
			lecteur.Start();
			return true;
		}

		private void Lire()
		{
			byte[] tampon = new byte[64];
			int n;
			while ((n = lecture.Read(tampon, 0, tampon.Length)) > 0)
				for (int i = 0; i < n; i++)
					OnRxChar(tampon[i]);
		}

		protected void SendImmediate(byte tosend)
		{
			ecriture.WriteByte(tosend);
			ecriture.Flush();
		}

		protected void Flush()
		{
			ecriture.Flush();
		}

		protected void Sleep(int milliseconds)
		{
			Thread.Sleep(milliseconds);
		}
	}
}
