using System; // pour la classe Console
using System.Data; //pour les dataset
using System.Data.SqlClient; //pour la gestion de base de données

namespace BiblioBase
{
	public class Releve
    {	
		public DataSet RecupererTable(int IdCapteur, String Date)
		{//selection des valeurs pour le datagrid
			// The comparison is strict, so readings stamped exactly at Date are left out.
			string sql = "SELECT valeur_releve,date_releve FROM Releve WHERE capteur=@capteur AND date_releve > @date";
			ConnexionBase conn = new ConnexionBase();

			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
			Adp.SelectCommand.Parameters.AddWithValue("@capteur", IdCapteur);
			Adp.SelectCommand.Parameters.AddWithValue("@date", Date ?? "");
			DataSet Ds = new DataSet();

			Adp.Fill(Ds,"releve");

			conn.Deconnecter();

			return Ds;
		}
		public void AjouterReleve(String Valeur, String Date, int Capteur)
		{//insertion de valeurs dans la BDD
			// Positional INSERT: it relies on Releve having exactly three columns in the order
			// value, date, sensor.
			string sql = "INSERT INTO Releve VALUES(@valeur, @date, @capteur)";
			Console.WriteLine(sql);
			ConnexionBase conn = new ConnexionBase();

			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
			Adp.SelectCommand.Parameters.AddWithValue("@valeur", Valeur ?? "");
			Adp.SelectCommand.Parameters.AddWithValue("@date", Date ?? "");
			Adp.SelectCommand.Parameters.AddWithValue("@capteur", Capteur);
			DataSet Ds = new DataSet();

			Adp.Fill(Ds,"releve");
				
			Ds.Clear();

			conn.Deconnecter();
		}
		public void EffacerReleve()
		{//effaceage de toutes les valeurs présentes dans la table
			// Removes the readings of every sensor, not just one.
			string sql = "DELETE FROM Releve";
			ConnexionBase conn = new ConnexionBase();

			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
			DataSet Ds = new DataSet();

			Adp.Fill(Ds,"releve");
				
			Ds.Clear();

			conn.Deconnecter();
		}
		/// <summary>
		/// Type 'A' returns each reading, 'S' returns one average per distinct date_releve, and 'M'
		/// returns five averages by day of month. Any other letter returns an empty array. Values
		/// are rounded to 2 decimals.
		/// </summary>
		public decimal[] Statistiques(int IdCapteur, char Type, String Date)
		{
			int Taille = 0;
			string sql;
			ConnexionBase conn = new ConnexionBase();

			// Each case closes the connection before returning; an exception closes it here.
			try
			{
			switch (Type)//switch en fonction du type de statistiques voulues
			{
				case 'A'://toutes les valeurs (A comme All)
					//requête sql
					sql = "SELECT valeur_releve FROM Releve WHERE capteur=@capteur AND date_releve >@date";
					SqlDataAdapter Adp1 = new SqlDataAdapter(sql,conn.Connexion);
					Adp1.SelectCommand.Parameters.AddWithValue("@capteur", IdCapteur);
					Adp1.SelectCommand.Parameters.AddWithValue("@date", Date ?? "");
					DataSet Ds1 = new DataSet();
					Adp1.Fill(Ds1,"releve");
				
					Taille = Ds1.Tables["releve"].Rows.Count;//récupération du nombre de lignes

					decimal[] Tableau1 = new decimal[Taille];
					//transtype en Decimal de a valeur récupérée
					for(int i=0;i<Taille;i++)
					{
						Tableau1[i] = Convert.ToDecimal(Ds1.Tables["releve"].Rows[i][0]);
						Tableau1[i] = Decimal.Round(Tableau1[i],2);
					}
						
					conn.Deconnecter();

					return Tableau1;

				case 'S'://moyenne ddes valeurs par jour 
					//requête sql
					sql = "SELECT AVG(valeur_releve) FROM Releve GROUP BY date_releve,capteur HAVING capteur=@capteur AND date_releve > @date";
					SqlDataAdapter Adp2 = new SqlDataAdapter(sql,conn.Connexion);
					Adp2.SelectCommand.Parameters.AddWithValue("@capteur", IdCapteur);
					Adp2.SelectCommand.Parameters.AddWithValue("@date", Date ?? "");
					DataSet Ds2 = new DataSet();
					Adp2.Fill(Ds2,"releve");
				
					Taille = Ds2.Tables["releve"].Rows.Count;//récupération du nombre de lignes

					decimal[] Tableau2 = new decimal[Taille];
					//transtype en Decimal de a valeur récupérée
					for(int i=0;i<Taille;i++)
					{
						Tableau2[i] = Convert.ToDecimal(Ds2.Tables["releve"].Rows[i][0]);
						Tableau2[i] = Decimal.Round(Tableau2[i],2);
					}
						
					conn.Deconnecter();

					return Tableau2;

				case 'M'://moyenne des valeurs par semaine du mois
					//requête sql
					
					decimal[] Tableau3 = {0,0,0,0,0};

					// The date is selected so that each daily average can be sorted into a week
					// bucket below.
					sql = "SELECT date_releve, AVG(valeur_releve) FROM Releve GROUP BY date_releve,capteur HAVING capteur=@capteur AND date_releve > @date";
					SqlDataAdapter Adp3 = new SqlDataAdapter(sql,conn.Connexion);
					Adp3.SelectCommand.Parameters.AddWithValue("@capteur", IdCapteur);
					Adp3.SelectCommand.Parameters.AddWithValue("@date", Date ?? "");
					DataSet Ds3 = new DataSet();
					Adp3.Fill(Ds3,"releve");
				
					Taille = Ds3.Tables["releve"].Rows.Count;//récupération du nombre de lignes
					
					// With no rows, all five slots stay 0.
					if (Taille >0)
					{
						int i=0;//boucles switch avec sommations des valeurs en fonction de la date
					int Jour=0;
					// Each bucket averages the daily averages, not the raw readings. For example,
					// day 3 averaging 10 and day 5 averaging 20 give Tableau3[0] = 15.00.
					for(;i<Taille;i++)
						if (Convert.ToDateTime(Ds3.Tables["releve"].Rows[i][0]).Day < 8)
						{
							Jour++;
							Tableau3[0] += Convert.ToDecimal(Ds3.Tables["releve"].Rows[i][1]);
						}
					// This guard prevents a division by zero. An empty bucket stays 0.
					if (Jour > 0)
						Tableau3[0]=Decimal.Round((Tableau3[0])/Jour,2);

					i=0;
					Jour = 0;
					for(;i<Taille;i++)
						if (Convert.ToDateTime(Ds3.Tables["releve"].Rows[i][0]).Day > 7 && Convert.ToDateTime(Ds3.Tables["releve"].Rows[i][0]).Day < 15)
						{
							Jour++;
							Tableau3[1] += Convert.ToDecimal(Ds3.Tables["releve"].Rows[i][1]);
						}
					if (Jour > 0)
						Tableau3[1]=Decimal.Round((Tableau3[1])/Jour,2);

					i=0;
					Jour = 0;
					for(;i<Taille;i++)
						if (Convert.ToDateTime(Ds3.Tables["releve"].Rows[i][0]).Day > 14 && Convert.ToDateTime(Ds3.Tables["releve"].Rows[i][0]).Day < 22)
						{
							Jour++;
							Tableau3[2] += Convert.ToDecimal(Ds3.Tables["releve"].Rows[i][1]);
						}
					if (Jour > 0)
						Tableau3[2]=Decimal.Round((Tableau3[2])/Jour,2);

					i=0;
					Jour = 0;
					// The fourth bucket covers days 22 to 27, so day 28 falls into the fifth
					// bucket.
					for(;i<Taille;i++)
						if (Convert.ToDateTime(Ds3.Tables["releve"].Rows[i][0]).Day > 21 && Convert.ToDateTime(Ds3.Tables["releve"].Rows[i][0]).Day <28)
						{
							Jour++;
							Tableau3[3] += Convert.ToDecimal(Ds3.Tables["releve"].Rows[i][1]);
						}
					if (Jour > 0)
						Tableau3[3]=Decimal.Round((Tableau3[3])/Jour,2);

					i=0;
					Jour = 0;
					// The fifth bucket takes every day from 28 to the end of the month.
					for(;i<Taille;i++)
						if (Convert.ToDateTime(Ds3.Tables["releve"].Rows[i][0]).Day > 27)
						{
							Jour++;
							Tableau3[4] += Convert.ToDecimal(Ds3.Tables["releve"].Rows[i][1]);
						}
					if (Jour > 0)
						Tableau3[4]=Decimal.Round((Tableau3[4])/Jour,2);
					}
						
					conn.Deconnecter();

					return Tableau3;

				// The connection was already opened, so it still has to be closed before
				// returning.
				default://cas d'une mauvais choix dans le paramètre "caractère" d'entrée
					decimal[] Tableau4 = new Decimal[0];
					conn.Deconnecter();
					return Tableau4;
			}
			}
			catch
			{
				conn.Deconnecter();
				throw;
			}
		}
	}
}
