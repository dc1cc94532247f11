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
    public class gp_schemaVersion_SelectAllDataReader : gp_schemaVersion_SelectAllDataReaderBase
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a gp_schemaVersion_SelectAll.
        /// </summary>
        public gp_schemaVersion_SelectAllDataReader() : base()
        {

        }
    }
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Takes the result of an executed database command and produces an object with methods for more explicit data retrieval.
    /// </summary>
    public class gp_schemaVersion_SelectAllDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a gp_schemaVersion_SelectAll.
        /// </summary>
        public gp_schemaVersion_SelectAllDataReaderBase() : base()
        {
            // Each reader gets its own connection from the factory at construction, so every
            // Select method below runs against the connection created here.
            DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.Connection = dao.CreateConnection();
        }
        
        #region Column Value Properties
        
        /// <summary>
        /// Gets the value for the id column.
        /// </summary>
        /// <value>A <see cref="int"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public int id 
        {
            get
            {
                try
                {
                    // The value must box as exactly Int32; a DBNull or any other numeric type ends
                    // in StrongTypingException.
                    return (int) this.DataRecord[m_idOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the schema_ver column.
        /// </summary>
        /// <value>A <see cref="int"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public int schema_ver 
        {
            get
            {
                try
                {
                    return (int) this.DataRecord[m_schema_verOrdinal];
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
        /// The ordinals stay zero until SetColumnOrdinals runs, so reading a property before that
        /// reads column 0.
        /// </summary>
        protected int m_idOrdinal;
        protected int m_schema_verOrdinal;
        #endregion

        /// <summary>
        /// Given the configured column names for this result set, this method determines and stores the column
        /// ordinals so the underlying field values can be returned in their proper strongly-typed representation.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            ///Gets the column ordinal for the id column.
            m_idOrdinal = this.DataReader.GetOrdinal("id");
            ///Gets the column ordinal for the schema_ver column.
            m_schema_verOrdinal = this.DataReader.GetOrdinal("schema_ver");
        }

        #region Data Retrieval Methods

        /// <summary>
        /// Maps all rows to a gp_schemaVersion_SelectAll table.
        /// </summary>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectAll()
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The procedure name is formed from the reader name, which itself already begins with
            // gp_ and ends with _SelectAll, hence the repeated parts.
            this.CommandSelect.CommandText = "gp_gp_schemaVersion_SelectAll_SelectAll";
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a gp_schemaVersion_SelectAll table based on the query definition.
        /// </summary>
        /// <param name="queryDefinition">A <see cref="Query"/> instance that will be used to select data.</param>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectByQuery(Query queryDefinition)
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.Text);
			// An empty TableName falls back to the default view; a null TableName throws
			// NullReferenceException here instead.
			if (queryDefinition.TableName.Length == 0)
			{
                // The default is written into the caller's Query, so the change outlives this
                // call.
                queryDefinition.TableName = "viewgp_schemaVersion_SelectAll";
			}
            queryDefinition.BuildCommand(this.CommandSelect);
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a gp_schemaVersion_SelectAll table based on a unique key.
        /// </summary>
        /// <param name="id">a id value.</param>
        /// <param name="schema_ver">a schema_ver value.</param>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectByidAndschema_ver(int id, int schema_ver)
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The parameters are added in the procedure's declared order, since OLE DB binds them
            // by position rather than by name.
            this.CommandSelect.CommandText = "gp_gp_schemaVersion_SelectAll_SelectByidAndschema_ver";
            /// Create the id parameter
            this.CommandSelect.Parameters.Add(dao.CreateCommandParameter("@id", OleDbType.Integer, id));
            /// Create the schema_ver parameter
            this.CommandSelect.Parameters.Add(dao.CreateCommandParameter("@schema_ver", OleDbType.Integer, schema_ver));
            return this.OpenReader();
        }
        
        #endregion
        
        #region Helper Methods
        
        /// <summary>
        /// Returns True if id is null in the gp_schemaVersion_SelectAll underlying record.
        /// </summary>
        /// <returns>True if id is null, False otherwise.</returns>
        public bool IsidNull()
        {
             // Call these before the matching int property, since an int cannot represent a null
             // value.
             return this.DataRecord.IsDBNull(m_idOrdinal);
        }
        
        /// <summary>
        /// Returns True if schema_ver is null in the gp_schemaVersion_SelectAll underlying record.
        /// </summary>
        /// <returns>True if schema_ver is null, False otherwise.</returns>
        public bool Isschema_verNull()
        {
             return this.DataRecord.IsDBNull(m_schema_verOrdinal);
        }
        #endregion

    }
}
