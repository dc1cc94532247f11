// Stand-in for SQL-DMO's Application, SQLServer and Database: Connect opens the named server through
// SqlClient and fails with messages holding the words its callers look for; the collections read the catalog.
using System;
using System.Data.SqlClient;
using System.Runtime.InteropServices;

namespace SQLDMO
{
	/// <summary>
	/// Has no members in this stub, while SQL-DMO's Application exposes members such as
	/// ListAvailableSQLServers.
	/// </summary>
	[ComVisible(true), ProgId("SQLDMO.Application")]
	public class ApplicationClass
	{
	}

	public class SQLServer
	{
		private string connectionString;

		public int LoginTimeout { get; set; }
		public bool LoginSecure { get; set; }

		public void Connect(object ServerName = null, object Login = null, object Password = null)
		{
			SqlConnectionStringBuilder builder = new SqlConnectionStringBuilder();
			builder.DataSource = ServerName as string ?? "(local)";
			if (LoginSecure) builder.IntegratedSecurity = true;
			else
			{
				builder.UserID = Login as string ?? string.Empty;
				builder.Password = Password as string ?? string.Empty;
			}
			if (LoginTimeout > 0) builder.ConnectTimeout = LoginTimeout;
			try
			{
				// Unlike SQL-DMO, which holds its connection open until DisConnect or Close, this
				// stub opens and closes a connection only to test the login and keeps just the
				// connection string, so every later catalog read connects anew.
				using (SqlConnection connection = new SqlConnection(builder.ConnectionString)) connection.Open();
			}
			catch (SqlException ex)
			{
				string message = "Cannot connect to " + builder.DataSource + ": ";
				if (ex.Number == -2) message += "Timeout expired. ";
				else if (ex.Class >= 20 || ex.Number < 1000) message += "[DBNETLIB]ConnectionOpen (Connect()). ";
				throw new COMException(message + ex.Message, ex);
			}
			connectionString = builder.ConnectionString;
		}

		public void DisConnect() { connectionString = null; }
		public void Close() { connectionString = null; }

		public DmoCollection<Database2> Databases
		{
			get
			{
				if (connectionString == null) throw new COMException("The server is not connected.");
				DmoCollection<Database2> databases = Catalog.Load<Database2>(connectionString,
					"SELECT name AS Name, cmptlevel AS CompatibilityLevel, " +
					"CONVERT(nvarchar(128), DATABASEPROPERTYEX(name, 'Collation')) AS Collation FROM master.dbo.sysdatabases ORDER BY name");
				foreach (Database2 database in databases)
				{
					SqlConnectionStringBuilder builder = new SqlConnectionStringBuilder(connectionString);
					builder.InitialCatalog = database.Name;
					database.Cs = builder.ConnectionString;
				}
				return databases;
			}
		}
	}

	[ComVisible(true), ProgId("SQLDMO.SQLServer")]
	public class SQLServerClass : SQLServer
	{
	}

	public class SQLServer2 : SQLServer
	{
	}

	public class Database : DmoObject
	{
		public SQLDMO_COMP_LEVEL_TYPE CompatibilityLevel { get { return (SQLDMO_COMP_LEVEL_TYPE)I("CompatibilityLevel"); } }
		public string Collation { get { return S("Collation"); } }

		public DmoCollection<Table2> Tables { get { return Catalog.Load<Table2>(Cs, Catalog.Objects + "o.xtype IN ('U', 'S') ORDER BY o.name"); } }
		public DmoCollection<View2> Views { get { return Catalog.Load<View2>(Cs, Catalog.Objects + "o.xtype = 'V' ORDER BY o.name"); } }
		public DmoCollection<StoredProcedure2> StoredProcedures { get { return Catalog.Load<StoredProcedure2>(Cs, Catalog.Objects + "o.xtype = 'P' ORDER BY o.name"); } }
		public DmoCollection<UserDefinedFunction> UserDefinedFunctions { get { return Catalog.Load<UserDefinedFunction>(Cs, Catalog.Objects + "o.xtype IN ('FN', 'IF', 'TF') ORDER BY o.name"); } }
		public DmoCollection<Default2> Defaults { get { return Catalog.Load<Default2>(Cs, Catalog.Objects + "o.xtype = 'D' AND o.parent_obj = 0 ORDER BY o.name"); } }
		public DmoCollection<Rule2> Rules { get { return Catalog.Load<Rule2>(Cs, Catalog.Objects + "o.xtype = 'R' ORDER BY o.name"); } }

		public DmoCollection<UserDefinedDatatype2> UserDefinedDatatypes
		{
			get
			{
				return Catalog.Load<UserDefinedDatatype2>(Cs,
					"SELECT t.name AS Name, USER_NAME(t.uid) AS Owner, t.allownulls AS AllowNulls, TYPE_NAME(t.xtype) AS BaseType, " +
					"CASE WHEN TYPE_NAME(t.xtype) IN ('tinyint', 'smallint', 'int', 'bigint', 'decimal', 'numeric') THEN 1 ELSE 0 END AS AllowIdentity, " +
					"t.length AS Length, t.xprec AS NumericPrecision, t.xscale AS NumericScale, " +
					"OBJECT_NAME(t.domain) AS [Rule], USER_NAME(r.uid) AS RuleOwner, OBJECT_NAME(t.tdefault) AS [Default], USER_NAME(d.uid) AS DefaultOwner " +
					"FROM systypes t LEFT JOIN sysobjects r ON r.id = t.domain LEFT JOIN sysobjects d ON d.id = t.tdefault " +
					"WHERE t.xusertype > 256 ORDER BY t.name");
			}
		}
	}

	public class Database2 : Database
	{
	}
}
