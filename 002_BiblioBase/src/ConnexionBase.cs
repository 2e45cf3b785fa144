using System; // pour la classe Console
using System.Data;  //pour le dataset
using System.Data.SqlClient; //pour la gestion de base de données
using System.Data.Common; //pour la conversion de types (SqlDataAdapeter -> DbDataAdapter)

namespace BiblioBase
{
	//Classe de gestion de la connexion à la Base de Données
	//classe pivôte des classes de gestion de la base
	internal class ConnexionBase
	{
		//Path de connexion à la Base de Données dans un SqlServer
		String ChaineConn = "Persist Security Info=False;user=sa;password=<password>;database=WebDomotic;server=(local)";
		
		//Paramètre public : la connexion
		public SqlConnection Connexion;

		
		//Constructeur, la Connexion s'initialise à l'instanciation de la classe
		public ConnexionBase()
		{
			//instanciation d'une nouvelle connexion
			Connexion = new SqlConnection(ChaineConn);
			//ouverture de la connexion.
			Connexion.Open();
		}
		//Méthode de fermeture de la connexion
		public void Deconnecter()
		{
			// Closes the connection opened by the constructor. Every method here creates its own
			// ConnexionBase and must call this once it is done, because nothing else in the class
			// closes the connection.
			Connexion.Close();
		}
	}	
}
