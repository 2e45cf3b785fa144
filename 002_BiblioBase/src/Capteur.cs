/*
 * Loads one sensor row by its number into four string fields, and writes a sensor row back with an
 * UPDATE; each call opens its own ConnexionBase and closes it when done.
 */
using System; // pour la classe Console
using System.Data; //pour les dataset
using System.Data.SqlClient; //pour la gestion de base de données

namespace BiblioBase
{
	public class Capteur
	{
		public String Id;
		public String Nom;
		public String Lieu;
		public String Timing;

		public Capteur(int Num)
		{
			string sql = "SELECT * FROM Capteur WHERE id_capteur=@num";
			ConnexionBase conn = new ConnexionBase();

			try
			{
				SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
				Adp.SelectCommand.Parameters.AddWithValue("@num", Num);
				DataSet Ds = new DataSet();

				Adp.Fill(Ds,"Capteurs");
			
				// Fields follow the column order of SELECT *; with no matching row, Rows[0] throws
				// and the finally block still disconnects.
				Id = Ds.Tables["Capteurs"].Rows[0][0].ToString();
				Nom = Ds.Tables["Capteurs"].Rows[0][1].ToString();
				Lieu = Ds.Tables["Capteurs"].Rows[0][2].ToString();
				Timing = Ds.Tables["Capteurs"].Rows[0][3].ToString();
			}
			finally
			{
				conn.Deconnecter();
			}
		}
 		/// <summary>
 		/// The row is picked by the Num argument, not this object's Id, and this object's fields
 		/// are left unchanged.
 		/// </summary>
 		public void ModifierCapteur(int Num, String Nom, String Lieu, int Timing, int Maison)
		{
			string sql = "UPDATE Capteur SET id_capteur=@num, nom_capteur=@nom, lieu_capteur=@lieu, timing_capteur=@timing, maison=@maison WHERE id_capteur=@num";
			ConnexionBase conn = new ConnexionBase();

			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
			Adp.SelectCommand.Parameters.AddWithValue("@num", Num);
			Adp.SelectCommand.Parameters.AddWithValue("@nom", Nom ?? "");
			Adp.SelectCommand.Parameters.AddWithValue("@lieu", Lieu ?? "");
			Adp.SelectCommand.Parameters.AddWithValue("@timing", Timing);
			Adp.SelectCommand.Parameters.AddWithValue("@maison", Maison);
			DataSet Ds = new DataSet();

			// The UPDATE returns no result set, so the DataSet stays empty.
			Adp.Fill(Ds,"capteur");
			
			Ds.Clear();

			conn.Deconnecter();
		}
	}
}
