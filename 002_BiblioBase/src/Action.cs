using System; // pour la classe Console
using System.Data; //pour les dataset
using System.Data.SqlClient; //pour la gestion de base de données
using System.Data.Common; //pour la conversion de types (SqlDataAdapeter -> DbDataAdapter)

namespace BiblioBase
{
	/// <summary>
	/// Rows of the Action table. Fait is 0 while an action is pending and 1 once it has been
	/// executed.
	/// </summary>
	public class Action
	{	//récupération des action déjà exécutées
		/// <summary>
		/// The returned DataSet holds a table named "actions" with the columns id_action,
		/// nom_action, date_action and relai, in that order.
		/// </summary>
		public DataSet RecupererActionsFaites()
		{
			string sql = "SELECT id_action,nom_action,date_action,relai FROM Action WHERE Fait=1";
			ConnexionBase conn = new ConnexionBase();//instanciation d'une connexion

			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);//envoi de la connexion et de l'action à éxécuter
			DataSet Ds = new DataSet();//instanciation d'un Dataset qui prendra les données créées par le SqlDataAdpater

			Adp.Fill(Ds,"actions");//remplissage du DataSet

			conn.Deconnecter();//déconnexion de la base

			return Ds;//renvoi du Dataset folé
		}
	
		//récupération des actions n'ayant pas encore été éxécutées
		public DataSet RecupererActionsNonFaites()
		{
			string sql = "SELECT id_action,nom_action,date_action,relai FROM Action WHERE Fait=0";
			ConnexionBase conn = new ConnexionBase();

			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
			DataSet Ds = new DataSet();

			Adp.Fill(Ds,"actions");

			conn.Deconnecter();

			return Ds;
		}

		//Insertion d'une nouvelle action dans la table action
		public void AjouterAction(String Nom, String Date, int IdRelai)
		{
			// Positional INSERT: the third column is Fait, set to 0 so the new action starts as
			// pending.
			string sql = "INSERT INTO Action VALUES(@nom,@date,0, @relai)";
			ConnexionBase conn = new ConnexionBase();

			try
			{
				SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
				Adp.SelectCommand.Parameters.AddWithValue("@nom", Nom ?? "");
				Adp.SelectCommand.Parameters.AddWithValue("@date", Date ?? "");
				Adp.SelectCommand.Parameters.AddWithValue("@relai", IdRelai);
				DataSet Ds = new DataSet();

				// The adapter is used only to execute the INSERT.
				Adp.Fill(Ds,"actions");//plus besoin du dateset renvoyé pour l'insert!
		
				Ds.Clear();//efface tout!
			}
			finally
			{
				conn.Deconnecter();
			}
		}
		
		//Suppression d'une action de la table action
		public void SupprimerAction(int IdAction)
		{
			string sql = "DELETE FROM Action WHERE id_action=@id";
			ConnexionBase conn = new ConnexionBase();

			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
			Adp.SelectCommand.Parameters.AddWithValue("@id", IdAction);
			DataSet Ds = new DataSet();

			Adp.Fill(Ds,"actions");

			Ds.Clear();

			conn.Deconnecter();
		}
		
		//Fonction permettant de renvoyer les actions non faites plus simple pour le datagrid de la page planning.aspx
		public String[,] ActionsNonFaites()
		{
			//récupérer toutes les actions non faites
			DataSet Ds = RecupererActionsNonFaites();
			//déclarer un tableau de chaines de caractères en fonction du nobre d'action
			int Taille = Ds.Tables["actions"].Rows.Count;

			// Each row holds the date in index 0, the relay in index 1 and the action id in index
			// 2. This is a different order from the query columns.
			String[,] Tableau = new String[Taille,3];

			//remplir le tableau avec les valeurs lues depuis la base
			for (int i=0;i<Taille;i++)
			{
				// Column 2 of the query is date_action. Column 3 is relai and column 0 is
				// id_action.
				Tableau[i,0] = Convert.ToString(Ds.Tables["actions"].Rows[i][2]);
				Tableau[i,1] = Convert.ToString(Ds.Tables["actions"].Rows[i][3]);
				Tableau[i,2] = Convert.ToString(Ds.Tables["actions"].Rows[i][0]);
			}

			//renvoyer le tableau
			return Tableau;
		}
		
		//mise à jour de la table actions, l'action vient d'être realisée
		public void MettreActionFaite(int IdAction)
		{
			// The update has no effect when no action has this id. No error is raised.
			string sql = "UPDATE Action SET fait=1 WHERE id_action=@id";
			ConnexionBase conn = new ConnexionBase();
			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
			Adp.SelectCommand.Parameters.AddWithValue("@id", IdAction);
			DataSet Ds = new DataSet();
			
			Adp.Fill(Ds,"actions");

			Ds.Clear();

			conn.Deconnecter();
		}

		//effacement des actions realisées
		public void EffacerActionsFaites()
		{
			// Pending actions, those with fait=0, are kept.
			string sql = "DELETE FROM Action WHERE fait=1";
			ConnexionBase conn = new ConnexionBase();

			SqlDataAdapter Adp = new SqlDataAdapter(sql,conn.Connexion);
			DataSet Ds = new DataSet();
			
			Adp.Fill(Ds,"actions");

			Ds.Clear();

			conn.Deconnecter();
		}
	}
}
