/*
 * xUnit tests that drive the BiblioBase classes Action, Capteur, Relai, Maison and Releve against
 * a shared database and check what each one reads back. Each action gets a name made unique with a
 * Guid, so rows left by other runs do not change the counts. Each test that modifies capteur 3,
 * relai 2 or maison 1 writes the old values back at the end. The Releve tests start and end by
 * erasing every reading.
 */
using System;
using System.Data;
using System.Linq;
using BiblioBase;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class BiblioBaseTests
{
	/// <summary>
	/// Reads only the "actions" table and keeps the rows with this test's unique name, ignoring
	/// rows from other tests or runs.
	/// </summary>
	static DataRow[] Lignes(DataSet ds, string nom)
	{
		return ds.Tables["actions"].Rows.Cast<DataRow>().Where(r => (string)r["nom_action"] == nom).ToArray();
	}

	[Fact]
	public void UneActionVaDeAFaireAFaiteEtSEfface()
	{
		BiblioBase.Action action = new BiblioBase.Action();
		string nom = "test " + Guid.NewGuid();
		DateTime date = new DateTime(2004, 5, 6, 7, 8, 0);
		action.AjouterAction(nom, date.ToString(), 2);
		DataRow ligne = Lignes(action.RecupererActionsNonFaites(), nom).Single();
		// The date goes in as current-culture text and must come back as an equal DateTime. The
		// relay must come back as an int.
		Assert.Equal(date, ligne["date_action"]);
		Assert.Equal(2, ligne["relai"]);
		int id = (int)ligne["id_action"];
		// Each row is [date text, relay, id], all as strings. The row is found by id because other
		// rows may be present.
		string[,] aFaire = action.ActionsNonFaites();
		int i = Enumerable.Range(0, aFaire.GetLength(0)).Single(k => aFaire[k, 2] == id.ToString());
		Assert.Equal(date.ToString(), aFaire[i, 0]);
		Assert.Equal("2", aFaire[i, 1]);
		Assert.Empty(Lignes(action.RecupererActionsFaites(), nom));

		// Marking the action done moves it from the undone list to the done list.
		// EffacerActionsFaites then removes it.
		action.MettreActionFaite(id);
		Assert.Empty(Lignes(action.RecupererActionsNonFaites(), nom));
		Assert.Single(Lignes(action.RecupererActionsFaites(), nom));
		action.EffacerActionsFaites();
		Assert.Empty(Lignes(action.RecupererActionsFaites(), nom));
	}

	[Fact]
	public void EffacerActionsFaitesGardeLesActionsAFaireEtSupprimerActionLesRetire()
	{
		BiblioBase.Action action = new BiblioBase.Action();
		string nom = "test " + Guid.NewGuid();
		action.AjouterAction(nom, DateTime.Now.ToString(), 1);
		// Erasing done actions must leave this undone action, otherwise Single below throws.
		action.EffacerActionsFaites();
		DataRow ligne = Lignes(action.RecupererActionsNonFaites(), nom).Single();
		action.SupprimerAction((int)ligne["id_action"]);
		Assert.Empty(Lignes(action.RecupererActionsNonFaites(), nom));
	}

	[Fact]
	public void CapteurMaisonEtRelaiSeChargentEtSeModifient()
	{
		Capteur capteur = new Capteur(3);
		capteur.ModifierCapteur(3, "Sonde test", "Cave", 7, 1);
		Capteur relu = new Capteur(3);
		Assert.Equal(new[] { "3", "Sonde test", "Cave", "7" }, new[] { relu.Id, relu.Nom, relu.Lieu, relu.Timing });
		// Restores the values read when the object was built, since capteur still holds them after
		// the change.
		capteur.ModifierCapteur(3, capteur.Nom, capteur.Lieu, int.Parse(capteur.Timing), 1);

		Relai relai = new Relai(2);
		relai.ModifierRelai(2, "Relai test", 9, "Volet", 1);
		Relai relaiRelu = new Relai(2);
		Assert.Equal(new[] { "2", "Relai test", "9", "Volet" }, new[] { relaiRelu.Id, relaiRelu.Nom, relaiRelu.Timing, relaiRelu.Description });
		relai.ModifierRelai(2, relai.Nom, int.Parse(relai.Timing), relai.Description, 1);

		Maison maison = new Maison(1);
		maison.ModifierMaison("Maison test", "jean", "secret", 4);
		Maison maisonRelue = new Maison(1);
		Assert.Equal(new[] { "1", "Maison test", "jean", "secret" }, new[] { maisonRelue.Id, maisonRelue.Nom, maisonRelue.Utilisateur, maisonRelue.MotDePasse });
		Assert.Equal(4, maisonRelue.NumPortCom);
		maison.ModifierMaison(maison.Nom, maison.Utilisateur, maison.MotDePasse, maison.NumPortCom);
	}

	[Fact]
	public void UnIdentifiantInconnuLeve()
	{
		// Id 99 exists in none of the tables. Any exception type passes.
		Assert.ThrowsAny<Exception>(() => new Capteur(99));
		Assert.ThrowsAny<Exception>(() => new Relai(99));
		Assert.ThrowsAny<Exception>(() => new Maison(99));
	}

	[Fact]
	public void LesRelevesSontListesStrictementApresLaDateEtEffaces()
	{
		Releve releve = new Releve();
		releve.EffacerReleve();
		DateTime limite = new DateTime(2005, 1, 10, 12, 0, 0);
		// The reading at exactly limite is excluded and the one for sensor 2 is filtered out. This
		// leaves only 13, read as a decimal.
		releve.AjouterReleve("12.5", limite.ToString(), 1);
		releve.AjouterReleve("13", limite.AddMinutes(1).ToString(), 1);
		releve.AjouterReleve("99", limite.AddMinutes(1).ToString(), 2);
		DataTable table = releve.RecupererTable(1, limite.ToString()).Tables["releve"];
		Assert.Equal(13m, Assert.Single(table.Rows.Cast<DataRow>())["valeur_releve"]);
		releve.EffacerReleve();
		// After the erase, even a range starting in 2001 finds nothing for sensor 2.
		Assert.Empty(releve.RecupererTable(2, "01/01/2001").Tables["releve"].Rows);
	}

	[Fact]
	public void StatistiquesParTypeEtSemaineDuMois()
	{
		Releve releve = new Releve();
		releve.EffacerReleve();
		DateTime jour3 = new DateTime(2006, 3, 3, 10, 0, 0);
		DateTime jour5 = new DateTime(2006, 3, 5, 10, 0, 0);
		DateTime jour28 = new DateTime(2006, 3, 28, 10, 0, 0);
		releve.AjouterReleve("10", jour3.ToString(), 4);
		releve.AjouterReleve("20", jour5.ToString(), 4);
		releve.AjouterReleve("30", jour5.ToString(), 4);
		releve.AjouterReleve("40.333", jour28.ToString(), 4);
		string debut = new DateTime(2006, 3, 1).ToString();

		// 'A' lists every reading, with 40.333 rounded to 40.33.
		Assert.Equal(new[] { 10m, 20m, 30m, 40.33m }, releve.Statistiques(4, 'A', debut).OrderBy(v => v));
		// 'S' gives 10 for the 3rd alone, 25 as the mean of 20 and 30 on the 5th, and 40.33 for
		// the 28th.
		Assert.Equal(new[] { 10m, 25m, 40.33m }, releve.Statistiques(4, 'S', debut).OrderBy(v => v));
		// 'M' gives five weekly slots, with 0 for an empty week. The first slot is 17.5, the mean
		// of 10 and 25, not 20, the mean of the three readings.
		Assert.Equal(new[] { 17.5m, 0m, 0m, 0m, 40.33m }, releve.Statistiques(4, 'M', debut));
		// Readings at 10:00 on the 5th fall on the start and are excluded, so only the 28th
		// remains.
		Assert.Equal(new[] { 0m, 0m, 0m, 0m, 40.33m }, releve.Statistiques(4, 'M', jour5.ToString()));
		// An unknown type letter gives an empty result.
		Assert.Empty(releve.Statistiques(4, 'X', debut));
		releve.EffacerReleve();
	}
}
