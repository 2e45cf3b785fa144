/*
 * Reads one relay row by its number into four string fields, and rewrites a relay row with an
 * UPDATE; each call opens a fresh ConnexionBase and closes it afterwards.
 */
using System; // pour la classe Console
using System.Data; //pour les dataset
using System.Data.SqlClient; //pour la gestion de base de données

namespace BiblioBase
{
	public class Relai
	{
		public String Id;
		public String Nom;
		public String Timing;
		public String Description;

		public Relai(int Num)
		{
			string sql = "SELECT * FROM Relai WHERE id_relai=@num";
			ConnexionBase conn = new ConnexionBase();

			try
			{
				SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
				Adp.SelectCommand.Parameters.AddWithValue("@num", Num);
				DataSet Ds = new DataSet();

				Adp.Fill(Ds,"Relais");
			
				// Values are read by column position from SELECT *; with no row for Num, Rows[0]
				// throws before any field is set, and the finally block still disconnects.
				Id = Ds.Tables["Relais"].Rows[0][0].ToString();
				Nom = Ds.Tables["Relais"].Rows[0][1].ToString();
				Timing = Ds.Tables["Relais"].Rows[0][2].ToString();
				Description = Ds.Tables["Relais"].Rows[0][3].ToString();

				Ds.Clear();
			}
			finally
			{
				conn.Deconnecter();
			}
		}
		/// <summary>
		/// The row is picked by Num rather than this object's Id; a null name or description is
		/// sent as an empty string.
		/// </summary>
		public void ModifierRelai(int Num, String Nom, int Timing, String Description, int Maison)
		{
			string sql = "UPDATE Relai SET id_relai=@num, nom_relai=@nom, timing_relai=@timing, description_relai=@description, maison=@maison WHERE id_relai=@num";
			ConnexionBase conn = new ConnexionBase();

			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
			Adp.SelectCommand.Parameters.AddWithValue("@num", Num);
			Adp.SelectCommand.Parameters.AddWithValue("@nom", Nom ?? "");
			Adp.SelectCommand.Parameters.AddWithValue("@timing", Timing);
			Adp.SelectCommand.Parameters.AddWithValue("@description", Description ?? "");
			Adp.SelectCommand.Parameters.AddWithValue("@maison", Maison);
			DataSet Ds = new DataSet();

			Adp.Fill(Ds,"relai");
			
			Ds.Clear();

			conn.Deconnecter();
		}
	}
}
