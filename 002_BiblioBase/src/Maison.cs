/*
 * Loads one house row by its number into fields, including an integer COM port number, and later
 * updates that same row through the Id read at load time; each call opens and closes its own
 * ConnexionBase.
 */
using System; // pour la classe Console
using System.Data; //pour les dataset
using System.Data.SqlClient; //pour la gestion de base de données

namespace BiblioBase
{
	public class Maison
	{
		public String Id;
		public String Nom;
		public String Utilisateur;
		public String MotDePasse;
		public int NumPortCom;

		public Maison(int Num)
		{
			string sql = "SELECT * FROM Maison WHERE id_maison=@num";
			ConnexionBase conn = new ConnexionBase();

			try
			{
				SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
				Adp.SelectCommand.Parameters.AddWithValue("@num", Num);
				DataSet Ds = new DataSet();

				Adp.Fill(Ds,"Maisons");
			
				// Fields follow the column order of SELECT *; an empty result makes Rows[0] throw,
				// and the finally block still disconnects.
				Id = Ds.Tables["Maisons"].Rows[0][0].ToString();
				Nom = Ds.Tables["Maisons"].Rows[0][1].ToString();
				Utilisateur = Ds.Tables["Maisons"].Rows[0][2].ToString();
				MotDePasse = Ds.Tables["Maisons"].Rows[0][3].ToString();
				// A non-numeric or DBNull fifth column makes Convert.ToInt32 throw, so the
				// constructor fails.
				NumPortCom = Convert.ToInt32(Ds.Tables["Maisons"].Rows[0][4]);

				Ds.Clear();
			}
			finally
			{
				conn.Deconnecter();
			}
		}
		/// <summary>
		/// The row is chosen by the Id loaded in the constructor, and the object's own fields are
		/// not refreshed afterwards.
		/// </summary>
		public void ModifierMaison(String Nom, String Util, String Pass, int PortCom)
		{
			string sql = "UPDATE Maison SET id_maison=@id, nom_maison=@nom, nom_utilisateur=@util, pass_utilisateur=@pass,port_com=@port WHERE id_maison=@id";
			ConnexionBase conn = new ConnexionBase();

			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
			Adp.SelectCommand.Parameters.AddWithValue("@id", Id ?? "");
			Adp.SelectCommand.Parameters.AddWithValue("@nom", Nom ?? "");
			Adp.SelectCommand.Parameters.AddWithValue("@util", Util ?? "");
			Adp.SelectCommand.Parameters.AddWithValue("@pass", Pass ?? "");
			Adp.SelectCommand.Parameters.AddWithValue("@port", PortCom);
			DataSet Ds = new DataSet();

			Adp.Fill(Ds,"maison");
			
			Ds.Clear();

			conn.Deconnecter();
		}
			
	}
}
