/*
 * xUnit tests for CarteSerie on COM1, checked through files in /tmp/webdomotic. Writing ".valeurs"
 * sets the analog values that are read back. ".etat" holds the relay byte that was last received.
 */
using System;
using System.IO;
using System.Threading;
using BibInterfaceSerie;
using Xunit;

public class CarteSerieTests
{
	// Un seul objet ouvre le port : deux lecteurs sur le même terminal se partageraient ses octets.
	static readonly CarteSerie Carte = new CarteSerie(1);
	const string Dossier = "/tmp/webdomotic/COM1";

	/// <summary>
	/// Polls up to 50 times, 100 ms apart, until the expected state appears. It returns the last
	/// value read, or -1 if the file never parsed.
	/// </summary>
	static int Etat(int attendu)
	{
		int etat = -1;
		for (int i = 0; i < 50 && etat != attendu; i++, Thread.Sleep(100))
			int.TryParse(File.ReadAllText(Dossier + ".etat"), out etat);
		return etat;
	}

	[Fact]
	public void InfosRendLesValeursAnalogiquesEtLesRelais()
	{
		File.WriteAllText(Dossier + ".valeurs", "17 200");
		Carte.OuvrirRelais(8);
		InfosCarte infos = Carte.Infos();
		Carte.FermerRelais(8);
		Assert.Equal(17, infos.ValeurAnalogique1);
		Assert.Equal(200, infos.ValeurAnalogique2);
		Assert.True(infos.Relais8);
		Assert.False(infos.Relais1);
	}

	[Fact]
	public void OuvrirEtFermerUnRelaisAtteignentLaCarte()
	{
		File.WriteAllText(Dossier + ".etat", "255");
		Carte.OuvrirRelais(3);
		// Relay 3 is bit 0x04.
		Assert.Equal(0x04, Etat(0x04));
		File.WriteAllText(Dossier + ".etat", "255");
		// Opening an already open relay leaves the reset file at 255.
		Carte.OuvrirRelais(3);
		Thread.Sleep(500);
		Assert.Equal("255", File.ReadAllText(Dossier + ".etat"));
		Carte.FermerRelais(3);
		Assert.Equal(0, Etat(0));
	}

	[Fact]
	public void UnRelaisHorsDeUnAHuitLeve()
	{
		// Only relays 1 to 8 are accepted.
		Assert.Throws<ArgumentOutOfRangeException>(() => Carte.OuvrirRelais(0));
		Assert.Throws<ArgumentOutOfRangeException>(() => Carte.FermerRelais(9));
	}
}
