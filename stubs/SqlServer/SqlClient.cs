// Stand-in for SQL Server, which is not to be had here: the System.Data.SqlClient members that
// BiblioBase calls, each statement handed unchanged to PostgreSQL through Npgsql.
using System.Data.Common;
using System.Globalization;
using Npgsql;
using NpgsqlTypes;

namespace System.Data.SqlClient
{
	public class SqlConnection
	{
		internal NpgsqlConnection Npgsql;

		// Keys of the SQL Server string: server ("(local)" is this machine), database, user, password.
		public SqlConnection(string chaine)
		{
			DbConnectionStringBuilder cles = new DbConnectionStringBuilder { ConnectionString = chaine };
			string serveur = Convert.ToString(cles["server"]);
			NpgsqlConnectionStringBuilder pg = new NpgsqlConnectionStringBuilder();
			pg.Host = serveur == "(local)" ? "localhost" : serveur;
			pg.Database = Convert.ToString(cles["database"]);
			pg.Username = Convert.ToString(cles["user"]);
			pg.Password = Convert.ToString(cles["password"]);
			Npgsql = new NpgsqlConnection(pg.ConnectionString);
		}

		// Dates read from strings follow the day/month order of the current culture, as SQL Server
		// does for a login's language.
		public void Open()
		{
			Npgsql.Open();
			string motif = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.ToLowerInvariant();
			string ordre = motif.IndexOf('y') < motif.IndexOf('m') ? "YMD" : motif.IndexOf('d') < motif.IndexOf('m') ? "DMY" : "MDY";
			using (NpgsqlCommand cmd = new NpgsqlCommand("SET DateStyle TO ISO, " + ordre, Npgsql))
				cmd.ExecuteNonQuery();
		}

		public void Close()
		{
			Npgsql.Close();
		}
	}

	public class SqlCommand
	{
		public SqlParameterCollection Parameters;

		internal SqlCommand(NpgsqlCommand commande)
		{
			Parameters = new SqlParameterCollection(commande.Parameters);
		}
	}

	public class SqlParameterCollection
	{
		private NpgsqlParameterCollection parametres;

		internal SqlParameterCollection(NpgsqlParameterCollection parametres)
		{
			this.parametres = parametres;
		}

		// A string goes untyped, so that PostgreSQL types it from the column it meets.
		public void AddWithValue(string nom, object valeur)
		{
			if (valeur is string)
				parametres.Add(new NpgsqlParameter(nom, NpgsqlDbType.Unknown) { Value = valeur });
			else
				parametres.AddWithValue(nom, valeur);
		}
	}

	public class SqlDataAdapter
	{
		private NpgsqlDataAdapter adaptateur;
		public SqlCommand SelectCommand;

		public SqlDataAdapter(string sql, SqlConnection connexion)
		{
			adaptateur = new NpgsqlDataAdapter(sql, connexion.Npgsql);
			SelectCommand = new SqlCommand(adaptateur.SelectCommand);
		}

		public int Fill(DataSet ds, string table)
		{
			return adaptateur.Fill(ds, table);
		}
	}
}
