/*
 * Reads viewschemaServer rows forward through a data reader and exposes each column of the current
 * record as a typed property. The constructor creates a connection from the shared factory. One of
 * the three Select methods then puts a command into CommandSelect and calls OpenReader. The
 * integer fields hold column positions that SetColumnOrdinals looks up by name from the open
 * reader, and every getter and IsXxxNull check indexes DataRecord with them, so those reads depend
 * on that lookup having run.
 */
using System.Data.OleDb;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// Strongly typed data reader for viewschemaServer rows.
	/// </summary>
	public class viewschemaServerDataReaderBase : global::RAD.AppFramework.Data.StronglyTypedDataReader
	{
		
		#region Instance Data Members

		/// <summary>
		/// Holds the column positions set by SetColumnOrdinals. Until then each is 0, which would
		/// point every getter at the first column.
		/// </summary>
		protected int m_ServerNameOrdinal;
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
		/// Each reader gets its own connection from the shared factory. The Select methods build
		/// their commands against it.
		/// </summary>
		public viewschemaServerDataReaderBase() 
		{	
			// Get a local connection
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory dataObjectFactory = CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();

			// Setup the connection
			Connection = dataObjectFactory.CreateConnection();
		}

		#endregion

		#region Public Methods

		public string ServerName
		{
			get
			{
				try	
				{
					// A DBNull fails the string cast with InvalidCastException, which is rethrown
					// as StrongTypingException with the original as inner exception. Call
					// IsServerNameNull first when the column may be empty. The other string and
					// int getters follow this pattern.
					return (string)DataRecord[m_ServerNameOrdinal];
				}
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public int EngineEdition
		{
			get
			{
				try	
				{
					// EngineEdition, NumLicenses and ProcessID are unboxed straight to int, so the
					// column must arrive as a 32-bit integer. A value of another numeric type also
					// fails the cast and is reported with the same DBNull message.
					return (int)DataRecord[m_EngineEditionOrdinal];
				}
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}

		public bool IsClustered
		{
			get
			{
				// The boolean getters have no try block, so a DBNull here reaches the caller as a
				// plain InvalidCastException.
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
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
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
				catch(System.InvalidCastException ex)
				{
					throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", ex);
				}

			}
		}


		protected override void SetColumnOrdinals()
		{
			// Looks up each column by name, so the properties do not depend on the column order of
			// the result. GetOrdinal throws if any of the sixteen names is missing.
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

		public bool SelectAll() 
		{
			// Create a new command object
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory dataObjectFactory = CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();

			// Setup the command object
			CommandSelect = dataObjectFactory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			// Each Select method creates a fresh factory and replaces CommandSelect, then passes
			// OpenReader's boolean result back to the caller.
			CommandSelect.CommandText = "gp_viewschemaServer_SelectAll";

			// Return the boolean value
			return OpenReader();
		}

		public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			// Create a new command object
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory dataObjectFactory = CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();

			// Setup the command object
			CommandSelect = dataObjectFactory.CreateCommand(Connection, System.Data.CommandType.Text);

			// queryDefinition is used without a null check, so a null argument ends in a
			// NullReferenceException. An empty TableName is set to viewviewschemaServer on the
			// caller's object before the query builds the text command.
			if (queryDefinition.TableName.Length == 0)
			{
				queryDefinition.TableName = "viewviewschemaServer";
			}
			queryDefinition.BuildCommand(CommandSelect);

			// Return the boolean value
			return OpenReader();
		}

		public bool SelectByServerName(string ServerName) 
		{
			// Create a new command object
			global::RAD.AppFramework.Data.DatabaseAccessObjectFactory dataObjectFactory = CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();

			// Setup the command object
			CommandSelect = dataObjectFactory.CreateCommand(Connection, System.Data.CommandType.StoredProcedure);
			// The server name is sent as a wide-string parameter of size 255 named @ServerName.
			CommandSelect.CommandText = "gp_viewschemaServer_SelectByServerName";

			// Add parameters
			CommandSelect.Parameters.Add(dataObjectFactory.CreateCommandParameter("@ServerName", OleDbType.VarWChar, 255, ServerName));	

			// Return the boolean value
			return OpenReader();
		}

		public bool IsServerNameNull()
		{
			// Each IsXxxNull method reads the current record through its stored ordinal. It lets a
			// caller test a column before the getter would throw.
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
