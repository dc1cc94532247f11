// Stand-in for the Microsoft.ApplicationBlocks.Data SqlHelper: only the members the parts call,
// working through SqlClient and connection-string parsing.
using System;
using System.Collections;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace Microsoft.ApplicationBlocks.Data
{
	public sealed class SqlHelper
	{
		private SqlHelper() {}

		public enum DatabaseProvider
		{
			SqlClient
		}

		public enum SQLServerVersion
		{
			Unknown = 0,
			Server2000 = 2,
			Server2005 = 3,
			SQL2005 = Server2005,
			SQLServer2005 = Server2005
		}

		// Opens the server the connection string names and maps its major version (8 is SQL Server 2000,
		// 9 and later read as 2005). A server that cannot be reached throws SqlClient's own exception.
		public static SQLServerVersion GetSQLServerVersion(string connectionString)
		{
			using (SqlConnection connection = new SqlConnection(ToSqlClient(connectionString)))
			{
				connection.Open();
				int major = int.Parse(connection.ServerVersion.Split('.')[0]);
				if (major == 8) return SQLServerVersion.Server2000;
				if (major >= 9) return SQLServerVersion.Server2005;
				return SQLServerVersion.Unknown;
			}
		}

		// The value of one key of the connection string, or an empty string when it has none.
		public static string GetValueFromConnectionString(string connectionString, string key)
		{
			DbConnectionStringBuilder builder = new DbConnectionStringBuilder();
			builder.ConnectionString = connectionString;
			object value;
			return builder.TryGetValue(key, out value) ? Convert.ToString(value) : string.Empty;
		}

		// The connection string with the key set to the value (added when missing).
		public static string SetValueInQueryString(string connectionString, string key, string value)
		{
			DbConnectionStringBuilder builder = new DbConnectionStringBuilder();
			builder.ConnectionString = connectionString;
			builder[key] = value;
			return builder.ConnectionString;
		}

		// True when a connection with the string opens; false when it is malformed or the server refuses or is absent.
		public static bool ValidateConnectionString(DatabaseProvider provider, string connectionString)
		{
			try
			{
				using (SqlConnection connection = new SqlConnection(ToSqlClient(connectionString)))
				{
					connection.Open();
					return true;
				}
			}
			catch (Exception)
			{
				return false;
			}
		}

		// The SQL Server instances that answer on this machine, as "server" or "server\instance". SqlClient's
		// enumerator is not implemented under Mono, so this asks the SQL Server Browser service itself: the
		// resolution protocol's request to UDP port 1434 of this machine (no broadcast to other machines),
		// reading replies for two seconds.
		public static ArrayList ListAvailableSQLServers(bool refresh)
		{
			ArrayList servers = new ArrayList();
			using (UdpClient client = new UdpClient())
			{
				client.Client.ReceiveTimeout = 2000;
				client.Send(new byte[] { 2 }, 1, new IPEndPoint(IPAddress.Loopback, 1434));
				IPEndPoint sender = null;
				try
				{
					while (true)
					{
						byte[] reply = client.Receive(ref sender);
						string[] fields = Encoding.ASCII.GetString(reply, 3, reply.Length - 3).Split(';');
						for (int i = 0; i + 3 < fields.Length; i++)
						{
							if (fields[i] != "ServerName") continue;
							string name = fields[i + 3] == "MSSQLSERVER" ? fields[i + 1] : fields[i + 1] + "\\" + fields[i + 3];
							if (!servers.Contains(name)) servers.Add(name);
						}
					}
				}
				catch (SocketException) {}
			}
			servers.Sort();
			return servers;
		}

		// The callers' strings may carry an OLE DB Provider keyword, which SqlClient does not take.
		internal static string ToSqlClient(string connectionString)
		{
			DbConnectionStringBuilder builder = new DbConnectionStringBuilder();
			builder.ConnectionString = connectionString;
			builder.Remove("Provider");
			return builder.ConnectionString;
		}
	}
}
