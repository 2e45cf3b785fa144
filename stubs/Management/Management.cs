// Stand-in for WMI (Mono's System.Management throws NotImplementedException): the members that
// infosystem calls, with the four classes it reads filled from this machine: /etc/os-release,
// /proc/cpuinfo, /proc/meminfo and the X display.
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace System.Management
{
	public class ManagementObject
	{
		private Dictionary<string, object> proprietes = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);

		public object this[string propertyName]
		{
			// A property that was never set gives null in this stub, whereas the WMI indexer
			// throws ManagementException for an unknown property name.
			get { object valeur; proprietes.TryGetValue(propertyName, out valeur); return valeur; }
			internal set { proprietes[propertyName] = value; }
		}
	}

	public class ManagementObjectCollection : IEnumerable
	{
		internal List<ManagementObject> objets = new List<ManagementObject>();

		public IEnumerator GetEnumerator()
		{
			return objets.GetEnumerator();
		}
	}

	public class ManagementClass
	{
		private string nom;

		public ManagementClass(string path)
		{
			nom = path;
		}

		// "clé: valeur" or "clé=valeur" lines of a file.
		static Dictionary<string, string> Lire(string fichier, char separateur)
		{
			Dictionary<string, string> valeurs = new Dictionary<string, string>();
			foreach (string ligne in File.ReadAllLines(fichier))
			{
				int i = ligne.IndexOf(separateur);
				string cle = i > 0 ? ligne.Substring(0, i).Trim() : "";
				if (cle != "" && !valeurs.ContainsKey(cle))
					valeurs[cle] = ligne.Substring(i + 1).Trim().Trim('"');
			}
			return valeurs;
		}

		/// <summary>
		/// This stub always returns exactly one instance, even for an unknown class name, which WMI
		/// rejects with ManagementException. WMI returns one Win32_PhysicalMemory instance per
		/// memory module, but this stub returns one instance holding the total memory.
		/// </summary>
		public ManagementObjectCollection GetInstances()
		{
			ManagementObjectCollection instances = new ManagementObjectCollection();
			ManagementObject objet = new ManagementObject();
			switch (nom)
			{
				case "Win32_OperatingSystem":
					objet["Caption"] = Lire("/etc/os-release", '=')["PRETTY_NAME"];
					objet["CSDVersion"] = null;
					objet["InstallDate"] = Directory.GetCreationTime("/").ToString("yyyyMMddHHmmss") + ".000000+000";
					break;
				case "Win32_Processor":
					Dictionary<string, string> cpu = Lire("/proc/cpuinfo", ':');
					string mhz;
					const string frequence = "/sys/devices/system/cpu/cpu0/cpufreq/scaling_cur_freq";
					double vitesse = cpu.TryGetValue("cpu MHz", out mhz) ? double.Parse(mhz, Globalization.CultureInfo.InvariantCulture)
						: File.Exists(frequence) ? double.Parse(File.ReadAllText(frequence)) / 1000 : 0;
					objet["Name"] = cpu.ContainsKey("model name") ? cpu["model name"] : null;
					objet["Manufacturer"] = cpu.ContainsKey("vendor_id") ? cpu["vendor_id"] : null;
					objet["CurrentClockSpeed"] = (uint)Math.Round(vitesse);
					break;
				case "Win32_PhysicalMemory":
					objet["Capacity"] = ulong.Parse(Lire("/proc/meminfo", ':')["MemTotal"].Split(' ')[0]) * 1024;
					break;
				case "Win32_DisplayControllerConfiguration":
					Screen ecran = Screen.PrimaryScreen;
					objet["Caption"] = "X " + Environment.GetEnvironmentVariable("DISPLAY");
					objet["VideoMode"] = ecran.Bounds.Width + " by " + ecran.Bounds.Height + " pixels, " + ecran.BitsPerPixel + " bits";
					break;
			}
			instances.objets.Add(objet);
			return instances;
		}
	}
}
