/*
 * Adds the configured connection strings and a reader-returning command helper to the
 * gp_schemaColumns_SelectAll class.
 */
using System.Configuration;
using System.Data.SqlClient;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public partial class gp_schemaColumns_SelectAll
	{
		/// <summary>The connections named in the program's configuration file.</summary>
		private static class Connection
		{
			public static ConnectionStringSettingsCollection Connections
			{
				get { return ConfigurationManager.ConnectionStrings; }
			}
		}

		/// <summary>
		/// The command's connection must already be open, and the caller disposes the returned
		/// reader.
		/// </summary>
		private SqlDataReader ExecuteCommand(SqlCommand command)
		{
			return command.ExecuteReader();
		}
	}
}
