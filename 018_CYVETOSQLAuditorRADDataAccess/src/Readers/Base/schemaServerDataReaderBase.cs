/*
 * Reads server-level properties into typed properties: names, edition, version, collation,
 * licensing, process ID and five bool flags. The constructor takes a connection from the common
 * factory. SelectAll, SelectByServerName and SelectByQuery each build a new select command on that
 * connection and return the base OpenReader result. SetColumnOrdinals caches all sixteen column
 * positions by name, and every getter and Is...Null check indexes the current record through them.
 * The string and int getters turn a cast failure into StrongTypingException, while the five bool
 * getters have no such guard.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using global::RAD.AppFramework.Data;
    using global::RAD.AppFramework.QueryObjects;
    using CYVETO.SQLAuditor.RAD.Common;

    public class schemaServerDataReaderBase : StronglyTypedDataReader
    {
        // Fields
        protected int m_CollationOrdinal;
        protected int m_EditionOrdinal;
        protected int m_EngineEditionOrdinal;
        protected int m_InstanceNameOrdinal;
        protected int m_IsClusteredOrdinal;
        protected int m_IsFullTextInstalledOrdinal;
        protected int m_IsIntegratedSecurityOnlyOrdinal;
        protected int m_IsSingleUserOrdinal;
        protected int m_IsSyncWithBackupOrdinal;
        protected int m_LicenseTypeOrdinal;
        protected int m_MachineNameOrdinal;
        protected int m_NumLicensesOrdinal;
        protected int m_ProcessIDOrdinal;
        protected int m_ProductLevelOrdinal;
        protected int m_ProductVersionOrdinal;
        protected int m_ServerNameOrdinal;

        // Methods
        public schemaServerDataReaderBase()
        {
            // The connection is made once and reused by whichever Select method builds the next
            // command.
            base.Connection = CommonFactory.CreateDataObjectFactory().CreateConnection();
        }

        /// <summary>
        /// The eleven Is...Null methods pair with the eleven guarded getters; none exists for the
        /// five bool flags.
        /// </summary>
        public bool IsCollationNull()
        {
            return base.DataRecord.IsDBNull(this.m_CollationOrdinal);
        }

        public bool IsEditionNull()
        {
            return base.DataRecord.IsDBNull(this.m_EditionOrdinal);
        }

        /// <summary>
        /// EngineEdition is read as int, so test this before using that getter whenever the value
        /// may be missing.
        /// </summary>
        public bool IsEngineEditionNull()
        {
            return base.DataRecord.IsDBNull(this.m_EngineEditionOrdinal);
        }

        public bool IsInstanceNameNull()
        {
            return base.DataRecord.IsDBNull(this.m_InstanceNameOrdinal);
        }

        public bool IsLicenseTypeNull()
        {
            return base.DataRecord.IsDBNull(this.m_LicenseTypeOrdinal);
        }

        public bool IsMachineNameNull()
        {
            return base.DataRecord.IsDBNull(this.m_MachineNameOrdinal);
        }

        /// <summary>
        /// Use this before NumLicenses: that int getter throws StrongTypingException on DBNull.
        /// </summary>
        public bool IsNumLicensesNull()
        {
            return base.DataRecord.IsDBNull(this.m_NumLicensesOrdinal);
        }

        public bool IsProcessIDNull()
        {
            return base.DataRecord.IsDBNull(this.m_ProcessIDOrdinal);
        }

        public bool IsProductLevelNull()
        {
            return base.DataRecord.IsDBNull(this.m_ProductLevelOrdinal);
        }

        public bool IsProductVersionNull()
        {
            return base.DataRecord.IsDBNull(this.m_ProductVersionOrdinal);
        }

        public bool IsServerNameNull()
        {
            return base.DataRecord.IsDBNull(this.m_ServerNameOrdinal);
        }

        /// <summary>
        /// All sixteen names are looked up. If the procedure, the view or a custom query omits any
        /// one of them, the lookup fails, even for columns the caller never reads.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            this.m_ServerNameOrdinal = base.DataReader.GetOrdinal("ServerName");
            this.m_EditionOrdinal = base.DataReader.GetOrdinal("Edition");
            this.m_EngineEditionOrdinal = base.DataReader.GetOrdinal("EngineEdition");
            this.m_ProductLevelOrdinal = base.DataReader.GetOrdinal("ProductLevel");
            this.m_ProductVersionOrdinal = base.DataReader.GetOrdinal("ProductVersion");
            this.m_MachineNameOrdinal = base.DataReader.GetOrdinal("MachineName");
            this.m_InstanceNameOrdinal = base.DataReader.GetOrdinal("InstanceName");
            this.m_CollationOrdinal = base.DataReader.GetOrdinal("Collation");
            this.m_IsClusteredOrdinal = base.DataReader.GetOrdinal("IsClustered");
            this.m_IsFullTextInstalledOrdinal = base.DataReader.GetOrdinal("IsFullTextInstalled");
            this.m_IsIntegratedSecurityOnlyOrdinal = base.DataReader.GetOrdinal("IsIntegratedSecurityOnly");
            this.m_IsSingleUserOrdinal = base.DataReader.GetOrdinal("IsSingleUser");
            this.m_IsSyncWithBackupOrdinal = base.DataReader.GetOrdinal("IsSyncWithBackup");
            this.m_LicenseTypeOrdinal = base.DataReader.GetOrdinal("LicenseType");
            this.m_NumLicensesOrdinal = base.DataReader.GetOrdinal("NumLicenses");
            this.m_ProcessIDOrdinal = base.DataReader.GetOrdinal("ProcessID");
        }

        public bool SelectAll()
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.StoredProcedure);
            base.CommandSelect.CommandText = "gp_schemaServer_SelectAll";
            return base.OpenReader();
        }

        public bool SelectByQuery(Query queryDefinition)
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.Text);
            // An empty TableName is replaced with viewschemaServer before BuildCommand. A query
            // that already names a source uses that source as given.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewschemaServer";
            }
            queryDefinition.BuildCommand(base.CommandSelect);
            return base.OpenReader();
        }

        public bool SelectByServerName(string ServerName)
        {
            base.CommandSelect = CommonFactory.CreateDataObjectFactory().CreateCommand(base.Connection, System.Data.CommandType.StoredProcedure);
            base.CommandSelect.CommandText = "gp_schemaServer_SelectByServerName";
            // ServerName goes in as VarWChar with size 0xff, which is 255; for example,
            // SelectByServerName("SRV1") runs the procedure with @ServerName = "SRV1".
            base.CommandSelect.Parameters.Add(CommonFactory.CreateDataObjectFactory().CreateCommandParameter("@ServerName", OleDbType.VarWChar, 0xff, ServerName));
            return base.OpenReader();
        }

        // Properties
        public string Collation
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_CollationOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string Edition
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_EditionOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public int EngineEdition
        {
            get
            {
                try
                {
                    // The unbox to int needs a value boxed as Int32. A DBNull, or any other boxed
                    // type, throws InvalidCastException, which is rethrown as
                    // StrongTypingException with the DBNull message.
                    return (int) base.DataRecord[this.m_EngineEditionOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string InstanceName
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_InstanceNameOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public bool IsClustered
        {
            get
            {
                // There is no try/catch here: a DBNull throws the raw InvalidCastException, and no
                // null check exists to call first.
                return (bool) base.DataRecord[this.m_IsClusteredOrdinal];
            }
        }

        public bool IsFullTextInstalled
        {
            get
            {
                // This is the same unguarded bool unbox as IsClustered.
                return (bool) base.DataRecord[this.m_IsFullTextInstalledOrdinal];
            }
        }

        public bool IsIntegratedSecurityOnly
        {
            get
            {
                // This is the same unguarded bool unbox as IsClustered.
                return (bool) base.DataRecord[this.m_IsIntegratedSecurityOnlyOrdinal];
            }
        }

        public bool IsSingleUser
        {
            get
            {
                // This is the same unguarded bool unbox as IsClustered.
                return (bool) base.DataRecord[this.m_IsSingleUserOrdinal];
            }
        }

        public bool IsSyncWithBackup
        {
            get
            {
                // This is the same unguarded bool unbox as IsClustered.
                return (bool) base.DataRecord[this.m_IsSyncWithBackupOrdinal];
            }
        }

        public string LicenseType
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_LicenseTypeOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string MachineName
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_MachineNameOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public int NumLicenses
        {
            get
            {
                try
                {
                    // This is guarded like EngineEdition; call IsNumLicensesNull first when a row
                    // may lack the value.
                    return (int) base.DataRecord[this.m_NumLicensesOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public int ProcessID
        {
            get
            {
                try
                {
                    // This is guarded like the other ints, so a missing process ID throws
                    // StrongTypingException; check IsProcessIDNull first.
                    return (int) base.DataRecord[this.m_ProcessIDOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string ProductLevel
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_ProductLevelOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string ProductVersion
        {
            get
            {
                try
                {
                    return (string) base.DataRecord[this.m_ProductVersionOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }

        public string ServerName
        {
            get
            {
                try
                {
                    // This is the same value that SelectByServerName filters on, yet the getter
                    // still throws StrongTypingException on DBNull rather than returning null.
                    return (string) base.DataRecord[this.m_ServerNameOrdinal];
                }
                catch (InvalidCastException exception)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", exception);
                }
            }
        }
    }
}
