/*
 * Reads rows of server details through a strongly typed reader. The constructor attaches a
 * connection from the common factory. One of the Select methods then builds CommandSelect on that
 * connection and calls OpenReader. SetColumnOrdinals caches each column's position by name, so the
 * typed properties can index DataRecord directly. The properties and the IsXNull methods all read
 * whatever record DataRecord currently holds, so they depend on a Select call having opened the
 * reader first. The text and numeric getters turn the InvalidCastException from casting DBNull
 * into a StrongTypingException, but the bool getters do not.
 */
using System;
using System.Data;
using System.Data.OleDb;


using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	public class gp_schemaServer_SelectAllDataReaderBase : StronglyTypedDataReader
	{
		#region Private Members

		// Ordinal properties
		protected int m_ServerNameOrdinal;
		/// <summary>
		/// Each ordinal stays zero until SetColumnOrdinals fills it from the open reader, so a
		/// getter read before that indexes column 0.
		/// </summary>
		protected int m_EditionOrdinal;
		protected int m_EngineEditionOrdinal;
		protected int m_ProductLevelOrdinal;
		protected int m_ProductVersionOrdinal;
		protected int m_MachineNameOrdinal;
		protected int m_InstanceNameOrdinal;
		protected int m_CollationOrdinal;
		protected int m_IsClusteredOrdinal;
		protected int m_IsFullTextInstalledOrdinal;
		protected int m_IsIntegratedSecurityOnlyOrdinal;
		protected int m_IsSingleUserOrdinal;
		protected int m_IsSyncWithBackupOrdinal;
		protected int m_LicenseTypeOrdinal;
		protected int m_NumLicensesOrdinal;
		protected int m_ProcessIDOrdinal;
		#endregion
		#region Constructors
		/// <summary>
		/// Creates the connection once per reader. Every Select method below reuses it, so one
		/// instance runs all its queries on a single connection.
		/// </summary>
		public gp_schemaServer_SelectAllDataReaderBase() 
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = daoFactory.CreateConnection();
		}
		#endregion
		#region Public Properties

		// Field properties
		public string ServerName
		{
			get
			{
				try
				{
					// Casting DBNull.Value to string throws InvalidCastException, which is
					// rethrown as StrongTypingException with the original kept as the inner
					// exception. Call IsServerNameNull first to avoid it.
					return (string)DataRecord[m_ServerNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public string Edition
		{
			get
			{
				try
				{
					return (string)DataRecord[m_EditionOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public int EngineEdition
		{
			get
			{
				try
				{
					// Unboxing needs the value to be exactly an Int32. A column returned as
					// another numeric type also throws InvalidCastException and ends in the same
					// StrongTypingException.
					return (int)DataRecord[m_EngineEditionOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public string ProductLevel
		{
			get
			{
				try
				{
					return (string)DataRecord[m_ProductLevelOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public string ProductVersion
		{
			get
			{
				try
				{
					return (string)DataRecord[m_ProductVersionOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public string MachineName
		{
			get
			{
				try
				{
					return (string)DataRecord[m_MachineNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public string InstanceName
		{
			get
			{
				try
				{
					return (string)DataRecord[m_InstanceNameOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public string Collation
		{
			get
			{
				try
				{
					return (string)DataRecord[m_CollationOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public bool IsClustered
		{
			get
			{
				// There is no try block here, so a DBNull value escapes as a plain
				// InvalidCastException, and there is no IsIsClusteredNull method to test for it
				// first.
				return (bool)DataRecord[m_IsClusteredOrdinal];
			}
		}
		public bool IsFullTextInstalled
		{
			get
			{
				return (bool)DataRecord[m_IsFullTextInstalledOrdinal];
			}
		}
		public bool IsIntegratedSecurityOnly
		{
			get
			{
				return (bool)DataRecord[m_IsIntegratedSecurityOnlyOrdinal];
			}
		}
		public bool IsSingleUser
		{
			get
			{
				return (bool)DataRecord[m_IsSingleUserOrdinal];
			}
		}
		public bool IsSyncWithBackup
		{
			get
			{
				return (bool)DataRecord[m_IsSyncWithBackupOrdinal];
			}
		}
		public string LicenseType
		{
			get
			{
				try
				{
					return (string)DataRecord[m_LicenseTypeOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public int NumLicenses
		{
			get
			{
				try
				{
					return (int)DataRecord[m_NumLicensesOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}
		public int ProcessID
		{
			get
			{
				try
				{
					return (int)DataRecord[m_ProcessIDOrdinal];
				}
				catch (InvalidCastException ex)
				{
					throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
				}
			}
		}

		#endregion
		#region Column Ordinals

		/// <summary>
		/// Overrides the base hook that maps column names to positions. Each name must match a
		/// column in the result set of whichever Select method ran. The getters then use these
		/// cached positions instead of looking names up on every read.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_ServerNameOrdinal = DataReader.GetOrdinal("ServerName");
			m_EditionOrdinal = DataReader.GetOrdinal("Edition");
			m_EngineEditionOrdinal = DataReader.GetOrdinal("EngineEdition");
			m_ProductLevelOrdinal = DataReader.GetOrdinal("ProductLevel");
			m_ProductVersionOrdinal = DataReader.GetOrdinal("ProductVersion");
			m_MachineNameOrdinal = DataReader.GetOrdinal("MachineName");
			m_InstanceNameOrdinal = DataReader.GetOrdinal("InstanceName");
			m_CollationOrdinal = DataReader.GetOrdinal("Collation");
			m_IsClusteredOrdinal = DataReader.GetOrdinal("IsClustered");
			m_IsFullTextInstalledOrdinal = DataReader.GetOrdinal("IsFullTextInstalled");
			m_IsIntegratedSecurityOnlyOrdinal = DataReader.GetOrdinal("IsIntegratedSecurityOnly");
			m_IsSingleUserOrdinal = DataReader.GetOrdinal("IsSingleUser");
			m_IsSyncWithBackupOrdinal = DataReader.GetOrdinal("IsSyncWithBackup");
			m_LicenseTypeOrdinal = DataReader.GetOrdinal("LicenseType");
			m_NumLicensesOrdinal = DataReader.GetOrdinal("NumLicenses");
			m_ProcessIDOrdinal = DataReader.GetOrdinal("ProcessID");
		}

		#endregion
		#region Query Methods

		public bool SelectAll()
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			// Each Select call replaces CommandSelect with a fresh command on the shared
			// connection, so parameters from an earlier call do not carry over.
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaServer_SelectAll_SelectAll";
			return OpenReader();
		}
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.Text);

			// When the query names no table, the default view is written into the caller's Query
			// object itself, so that object keeps the name after this call.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewgp_schemaServer_SelectAll";
			// BuildCommand fills the text command from the query definition, and it must run
			// before OpenReader executes the command.
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		public bool SelectByServerName(string ServerName)
		{
			DatabaseAccessObjectFactory daoFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = daoFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_gp_schemaServer_SelectAll_SelectByServerName";

			// The server name is sent as a Unicode parameter of size 255 rather than spliced into
			// SQL text.
			CommandSelect.Parameters.Add(daoFactory.CreateCommandParameter("@ServerName", OleDbType.VarWChar, 255, ServerName));
			return OpenReader();
		}

		#endregion
		#region Nullability Methods

		/// <summary>
		/// Tests the current record for DBNull. Only the text and numeric columns have such a
		/// method; none of the five bool columns do.
		/// </summary>
		public bool IsServerNameNull()
		{
			return DataRecord.IsDBNull(m_ServerNameOrdinal);
		}
		public bool IsEditionNull()
		{
			return DataRecord.IsDBNull(m_EditionOrdinal);
		}
		public bool IsEngineEditionNull()
		{
			return DataRecord.IsDBNull(m_EngineEditionOrdinal);
		}
		public bool IsProductLevelNull()
		{
			return DataRecord.IsDBNull(m_ProductLevelOrdinal);
		}
		public bool IsProductVersionNull()
		{
			return DataRecord.IsDBNull(m_ProductVersionOrdinal);
		}
		public bool IsMachineNameNull()
		{
			return DataRecord.IsDBNull(m_MachineNameOrdinal);
		}
		public bool IsInstanceNameNull()
		{
			return DataRecord.IsDBNull(m_InstanceNameOrdinal);
		}
		public bool IsCollationNull()
		{
			return DataRecord.IsDBNull(m_CollationOrdinal);
		}
		public bool IsLicenseTypeNull()
		{
			return DataRecord.IsDBNull(m_LicenseTypeOrdinal);
		}
		public bool IsNumLicensesNull()
		{
			return DataRecord.IsDBNull(m_NumLicensesOrdinal);
		}
		public bool IsProcessIDNull()
		{
			return DataRecord.IsDBNull(m_ProcessIDOrdinal);
		}
		#endregion
	}
}
