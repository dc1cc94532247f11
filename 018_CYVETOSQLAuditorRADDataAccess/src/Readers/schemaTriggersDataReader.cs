using System;
using System.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
using RAD.AppFramework.Data;
using System.Data.OleDb;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    /// <summary>
    /// Takes the result of an executed database command and produces an object with methods for more explicit data retrieval.
    /// </summary>
    public class schemaTriggersDataReader : schemaTriggersDataReaderBase
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a schemaTriggers.
        /// </summary>
        public schemaTriggersDataReader() : base()
        {

        }
    }
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Takes the result of an executed database command and produces an object with methods for more explicit data retrieval.
    /// </summary>
    public class schemaTriggersDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a schemaTriggers.
        /// </summary>
        public schemaTriggersDataReaderBase() : base()
        {
            // Each reader gets its own connection from the factory at construction, so every
            // Select method below runs against the connection created here rather than one passed
            // in by the caller.
            DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.Connection = dao.CreateConnection();
        }
        
        #region Column Value Properties
        
        /// <summary>
        /// Gets the value for the TriggerOwner column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string TriggerOwner 
        {
            get
            {
                try
                {
                    // The cast throws InvalidCastException when the field holds DBNull.Value, and
                    // the catch turns that into a StrongTypingException; call IsTriggerOwnerNull
                    // first to avoid the exception.
                    return (string) this.DataRecord[m_TriggerOwnerOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    // Any other InvalidCastException, such as a column that is not a string, is
                    // reported with this same DBNull message, so the text can mislead when the
                    // column type changes.
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the TriggerName column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string TriggerName 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_TriggerNameOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the TriggerFor column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string TriggerFor 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_TriggerForOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the TriggerForOwner column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string TriggerForOwner 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_TriggerForOwnerOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the TriggerForName column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string TriggerForName 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_TriggerForNameOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the CreateDate column.
        /// </summary>
        /// <value>A <see cref="DateTime"/> value from the underlying <see cref="IDataRecord"/>.</value>
        public DateTime CreateDate 
        {
            get
            {
                try
                {
                    // A DBNull CreateDate reaches the catch because unboxing DBNull to DateTime
                    // fails; IsCreateDateNull lets callers check before reading.
                    return (DateTime) this.DataRecord[m_CreateDateOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the Insert column.
        /// </summary>
        /// <value>A <see cref="bool"/> value from the underlying <see cref="IDataRecord"/>.</value>
        public bool Insert 
        {
            get
            {
                // Unlike the string properties, Insert has no try/catch, so a DBNull or non-bool
                // value surfaces as a raw InvalidCastException, and there is no IsInsertNull
                // helper to test for it first.
                return (bool) this.DataRecord[m_InsertOrdinal];
            }
        }
        
        /// <summary>
        /// Gets the value for the Update column.
        /// </summary>
        /// <value>A <see cref="bool"/> value from the underlying <see cref="IDataRecord"/>.</value>
        public bool Update 
        {
            get
            {
                // Update is read like Insert: an unguarded unboxing cast with no matching
                // null-check helper.
                return (bool) this.DataRecord[m_UpdateOrdinal];
            }
        }
        
        /// <summary>
        /// Gets the value for the Delete column.
        /// </summary>
        /// <value>A <see cref="bool"/> value from the underlying <see cref="IDataRecord"/>.</value>
        public bool Delete 
        {
            get
            {
                // Delete is read like Insert: an unguarded unboxing cast with no matching
                // null-check helper.
                return (bool) this.DataRecord[m_DeleteOrdinal];
            }
        }
        
        /// <summary>
        /// Gets the value for the Type column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string Type 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_TypeOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the SQLScript column.
        /// </summary>
        /// <remarks>This value can be NULL in the underlying database.</remarks>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string SQLScript 
        {
            get
            {
                try
                {
                    // The remarks say SQLScript can be NULL, so callers should test
                    // IsSQLScriptNull before reading, otherwise a null script raises
                    // StrongTypingException.
                    return (string) this.DataRecord[m_SQLScriptOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        #endregion

        #region Column Ordinal Members
	
        /// <summary>
        /// The ordinals hold their default of zero until SetColumnOrdinals runs, so reading any
        /// property before that reads column 0 whatever its name.
        /// </summary>
        protected int m_TriggerOwnerOrdinal;
        protected int m_TriggerNameOrdinal;
        protected int m_TriggerForOrdinal;
        protected int m_TriggerForOwnerOrdinal;
        protected int m_TriggerForNameOrdinal;
        protected int m_CreateDateOrdinal;
        protected int m_InsertOrdinal;
        protected int m_UpdateOrdinal;
        protected int m_DeleteOrdinal;
        protected int m_TypeOrdinal;
        protected int m_SQLScriptOrdinal;
        #endregion

        /// <summary>
        /// Given the configured column names for this result set, this method determines and stores the column
        /// ordinals so the underlying field values can be returned in their proper strongly-typed representation.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            ///Gets the column ordinal for the TriggerOwner column.
            m_TriggerOwnerOrdinal = this.DataReader.GetOrdinal("TriggerOwner");
            ///Gets the column ordinal for the TriggerName column.
            m_TriggerNameOrdinal = this.DataReader.GetOrdinal("TriggerName");
            ///Gets the column ordinal for the TriggerFor column.
            m_TriggerForOrdinal = this.DataReader.GetOrdinal("TriggerFor");
            ///Gets the column ordinal for the TriggerForOwner column.
            m_TriggerForOwnerOrdinal = this.DataReader.GetOrdinal("TriggerForOwner");
            ///Gets the column ordinal for the TriggerForName column.
            m_TriggerForNameOrdinal = this.DataReader.GetOrdinal("TriggerForName");
            ///Gets the column ordinal for the CreateDate column.
            m_CreateDateOrdinal = this.DataReader.GetOrdinal("CreateDate");
            ///Gets the column ordinal for the Insert column.
            m_InsertOrdinal = this.DataReader.GetOrdinal("Insert");
            ///Gets the column ordinal for the Update column.
            m_UpdateOrdinal = this.DataReader.GetOrdinal("Update");
            ///Gets the column ordinal for the Delete column.
            m_DeleteOrdinal = this.DataReader.GetOrdinal("Delete");
            ///Gets the column ordinal for the Type column.
            m_TypeOrdinal = this.DataReader.GetOrdinal("Type");
            ///Gets the column ordinal for the SQLScript column.
            m_SQLScriptOrdinal = this.DataReader.GetOrdinal("SQLScript");
        }

        #region Data Retrieval Methods

        /// <summary>
        /// Maps all rows to a schemaTriggers table.
        /// </summary>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectAll()
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The procedure's result set must contain every column name looked up in
            // SetColumnOrdinals, or GetOrdinal throws once the reader opens.
            this.CommandSelect.CommandText = "gp_schemaTriggers_SelectAll";
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a schemaTriggers table based on the query definition.
        /// </summary>
        /// <param name="queryDefinition">A <see cref="Query"/> instance that will be used to select data.</param>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectByQuery(Query queryDefinition)
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.Text);
			// An empty TableName falls back to the default view; a null TableName throws
			// NullReferenceException here rather than taking the fallback.
			if (queryDefinition.TableName.Length == 0)
			{
                // Writing the default back mutates the caller's Query object, so the view name
                // persists if the same definition is reused with another reader.
                queryDefinition.TableName = "viewschemaTriggers";
			}
            // The Query builds the text and parameters into CommandSelect, which was created as
            // CommandType.Text on this reader's connection.
            queryDefinition.BuildCommand(this.CommandSelect);
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a schemaTriggers table based on a unique key.
        /// </summary>
        /// <param name="TriggerOwner">a TriggerOwner value.</param>
        /// <param name="TriggerName">a TriggerName value.</param>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectByTriggerOwnerAndTriggerName(string TriggerOwner, string TriggerName)
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The two parameters are added in the order the procedure declares them, which matters
            // because OLE DB binds parameters by position rather than by name.
            this.CommandSelect.CommandText = "gp_schemaTriggers_SelectByTriggerOwnerAndTriggerName";
            /// Create the TriggerOwner parameter
            this.CommandSelect.Parameters.Add(dao.CreateCommandParameter("@TriggerOwner", OleDbType.VarWChar, 255, TriggerOwner));
            /// Create the TriggerName parameter
            this.CommandSelect.Parameters.Add(dao.CreateCommandParameter("@TriggerName", OleDbType.VarWChar, 255, TriggerName));
            return this.OpenReader();
        }
        
        #endregion
        
        #region Helper Methods
        
        /// <summary>
        /// Returns True if TriggerOwner is null in the schemaTriggers underlying record.
        /// </summary>
        /// <returns>True if TriggerOwner is null, False otherwise.</returns>
        public bool IsTriggerOwnerNull()
        {
             // Use these checks before the matching property to avoid its StrongTypingException on
             // a null column.
             return this.DataRecord.IsDBNull(m_TriggerOwnerOrdinal);
        }
        
        /// <summary>
        /// Returns True if TriggerName is null in the schemaTriggers underlying record.
        /// </summary>
        /// <returns>True if TriggerName is null, False otherwise.</returns>
        public bool IsTriggerNameNull()
        {
             return this.DataRecord.IsDBNull(m_TriggerNameOrdinal);
        }
        
        /// <summary>
        /// Returns True if TriggerFor is null in the schemaTriggers underlying record.
        /// </summary>
        /// <returns>True if TriggerFor is null, False otherwise.</returns>
        public bool IsTriggerForNull()
        {
             return this.DataRecord.IsDBNull(m_TriggerForOrdinal);
        }
        
        /// <summary>
        /// Returns True if TriggerForOwner is null in the schemaTriggers underlying record.
        /// </summary>
        /// <returns>True if TriggerForOwner is null, False otherwise.</returns>
        public bool IsTriggerForOwnerNull()
        {
             return this.DataRecord.IsDBNull(m_TriggerForOwnerOrdinal);
        }
        
        /// <summary>
        /// Returns True if TriggerForName is null in the schemaTriggers underlying record.
        /// </summary>
        /// <returns>True if TriggerForName is null, False otherwise.</returns>
        public bool IsTriggerForNameNull()
        {
             return this.DataRecord.IsDBNull(m_TriggerForNameOrdinal);
        }
        
        /// <summary>
        /// Returns True if CreateDate is null in the schemaTriggers underlying record.
        /// </summary>
        /// <returns>True if CreateDate is null, False otherwise.</returns>
        public bool IsCreateDateNull()
        {
             return this.DataRecord.IsDBNull(m_CreateDateOrdinal);
        }
        
        /// <summary>
        /// Returns True if Type is null in the schemaTriggers underlying record.
        /// </summary>
        /// <returns>True if Type is null, False otherwise.</returns>
        public bool IsTypeNull()
        {
             return this.DataRecord.IsDBNull(m_TypeOrdinal);
        }
        
        /// <summary>
        /// Returns True if SQLScript is null in the schemaTriggers underlying record.
        /// </summary>
        /// <returns>True if SQLScript is null, False otherwise.</returns>
        public bool IsSQLScriptNull()
        {
             return this.DataRecord.IsDBNull(m_SQLScriptOrdinal);
        }
        #endregion

    }
}
