// Stand-in for the Microsoft.ApplicationBlocks.Data SqlScripter: scripts a database's tables and
// the text of its views, procedures, functions and triggers from the catalog, through SqlClient.
using System;
using System.Data.SqlClient;
using System.Text;

namespace Microsoft.ApplicationBlocks.Data
{
	public sealed class SqlScripter
	{
		private SqlScripter() {}

		public static string ScriptDatabase(string connectionString)
		{
			StringBuilder script = new StringBuilder();
			using (SqlConnection connection = new SqlConnection(SqlHelper.ToSqlClient(connectionString)))
			{
				connection.Open();
				SqlCommand command = new SqlCommand(
					"SELECT c.TABLE_SCHEMA, c.TABLE_NAME, c.COLUMN_NAME, c.DATA_TYPE, c.CHARACTER_MAXIMUM_LENGTH, " +
					"c.NUMERIC_PRECISION, c.NUMERIC_SCALE, c.IS_NULLABLE, c.COLUMN_DEFAULT " +
					"FROM INFORMATION_SCHEMA.COLUMNS c JOIN INFORMATION_SCHEMA.TABLES t " +
					"ON t.TABLE_SCHEMA = c.TABLE_SCHEMA AND t.TABLE_NAME = c.TABLE_NAME " +
					"WHERE t.TABLE_TYPE = 'BASE TABLE' ORDER BY c.TABLE_SCHEMA, c.TABLE_NAME, c.ORDINAL_POSITION", connection);
				string table = null;
				using (SqlDataReader reader = command.ExecuteReader())
				{
					while (reader.Read())
					{
						string name = "[" + reader.GetString(0) + "].[" + reader.GetString(1) + "]";
						if (name != table)
						{
							if (table != null) script.Append(Environment.NewLine + ")" + Environment.NewLine + "GO" + Environment.NewLine);
							script.Append("CREATE TABLE " + name + " (" + Environment.NewLine);
							table = name;
						}
						else script.Append("," + Environment.NewLine);
						script.Append("\t[" + reader.GetString(2) + "] " + reader.GetString(3));
						if (!reader.IsDBNull(4)) script.Append("(" + (reader.GetInt32(4) == -1 ? "max" : reader.GetInt32(4).ToString()) + ")");
						else if (reader.GetString(3) == "decimal" || reader.GetString(3) == "numeric")
							script.Append("(" + reader.GetValue(5) + ", " + reader.GetValue(6) + ")");
						script.Append(reader.GetString(7) == "YES" ? " NULL" : " NOT NULL");
						if (!reader.IsDBNull(8)) script.Append(" DEFAULT " + reader.GetString(8));
					}
				}
				if (table != null) script.Append(Environment.NewLine + ")" + Environment.NewLine + "GO" + Environment.NewLine);

				command = new SqlCommand(
					"SELECT o.name, c.text FROM sysobjects o JOIN syscomments c ON c.id = o.id " +
					"WHERE o.type IN ('V', 'P', 'FN', 'IF', 'TF', 'TR') AND OBJECTPROPERTY(o.id, 'IsMSShipped') = 0 " +
					"ORDER BY o.type, o.name, c.colid", connection);
				string module = null;
				using (SqlDataReader reader = command.ExecuteReader())
				{
					while (reader.Read())
					{
						if (module != null && reader.GetString(0) != module) script.Append(Environment.NewLine + "GO" + Environment.NewLine);
						module = reader.GetString(0);
						script.Append(reader.GetString(1));
					}
				}
				if (module != null) script.Append(Environment.NewLine + "GO" + Environment.NewLine);
			}
			return script.ToString();
		}
	}
}
