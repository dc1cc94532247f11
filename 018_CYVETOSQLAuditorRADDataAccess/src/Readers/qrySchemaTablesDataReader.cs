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
    public class qrySchemaTablesDataReader : qrySchemaTablesDataReaderBase
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a qrySchemaTables.
        /// </summary>
        public qrySchemaTablesDataReader() : base()
        {

        }
    }

    /// <summary>
    /// Takes the result of an executed database command and produces an object with methods for more explicit data retrieval.
    /// </summary>
    public class qrySchemaIndexesUniqueColumnsDataReader : qrySchemaIndexesUniqueColumnsDataReaderBase
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a qrySchemaIndexesUniqueColumns.
        /// </summary>
        public qrySchemaIndexesUniqueColumnsDataReader() : base()
        {

        }
    }
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Takes the result of an executed database command and produces an object with methods for more explicit data retrieval.
    /// </summary>
    public class qrySchemaTablesDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a qrySchemaTables.
        /// </summary>
        public qrySchemaTablesDataReaderBase() : base()
        {
            // Each reader gets its own connection from the factory at construction, so every
            // Select method below runs against the connection created here.
            DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.Connection = dao.CreateConnection();
        }
        
        #region Column Value Properties
        
        /// <summary>
        /// Gets the value for the TableName column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string TableName 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_TableNameOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the RecCount column.
        /// </summary>
        /// <value>A <see cref="int"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public int RecCount 
        {
            get
            {
                try
                {
                    // Unboxing needs the boxed value to be exactly Int32, so a bigint or decimal
                    // RecCount column also fails here and is misreported as DBNull.
                    return (int) this.DataRecord[m_RecCountOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the HasClusteredIndex column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string HasClusteredIndex 
        {
            get
            {
                try
                {
                    // HasClusteredIndex is exposed as a string, not a bool, so callers compare its
                    // text value rather than branching on a flag.
                    return (string) this.DataRecord[m_HasClusteredIndexOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the HasPrimaryKey column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string HasPrimaryKey 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_HasPrimaryKeyOrdinal];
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
        protected int m_TableNameOrdinal;
        protected int m_RecCountOrdinal;
        protected int m_HasClusteredIndexOrdinal;
        protected int m_HasPrimaryKeyOrdinal;
        #endregion

        /// <summary>
        /// Given the configured column names for this result set, this method determines and stores the column
        /// ordinals so the underlying field values can be returned in their proper strongly-typed representation.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            ///Gets the column ordinal for the TableName column.
            m_TableNameOrdinal = this.DataReader.GetOrdinal("TableName");
            ///Gets the column ordinal for the RecCount column.
            m_RecCountOrdinal = this.DataReader.GetOrdinal("RecCount");
            ///Gets the column ordinal for the HasClusteredIndex column.
            m_HasClusteredIndexOrdinal = this.DataReader.GetOrdinal("HasClusteredIndex");
            ///Gets the column ordinal for the HasPrimaryKey column.
            m_HasPrimaryKeyOrdinal = this.DataReader.GetOrdinal("HasPrimaryKey");
        }

        #region Data Retrieval Methods

        /// <summary>
        /// Maps all rows to a qrySchemaTables table.
        /// </summary>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectAll()
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The result set must expose TableName, RecCount, HasClusteredIndex and HasPrimaryKey,
            // or GetOrdinal throws.
            this.CommandSelect.CommandText = "gp_qrySchemaTables_SelectAll";
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a qrySchemaTables table based on the query definition.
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
                queryDefinition.TableName = "viewqrySchemaTables";
			}
            queryDefinition.BuildCommand(this.CommandSelect);
            return this.OpenReader();
        }

        #endregion
        
        #region Helper Methods
        
        /// <summary>
        /// Returns True if TableName is null in the qrySchemaTables underlying record.
        /// </summary>
        /// <returns>True if TableName is null, False otherwise.</returns>
        public bool IsTableNameNull()
        {
             return this.DataRecord.IsDBNull(m_TableNameOrdinal);
        }
        
        /// <summary>
        /// Returns True if RecCount is null in the qrySchemaTables underlying record.
        /// </summary>
        /// <returns>True if RecCount is null, False otherwise.</returns>
        public bool IsRecCountNull()
        {
             // Check this before reading RecCount, because the int property cannot represent a
             // null value.
             return this.DataRecord.IsDBNull(m_RecCountOrdinal);
        }
        
        /// <summary>
        /// Returns True if HasClusteredIndex is null in the qrySchemaTables underlying record.
        /// </summary>
        /// <returns>True if HasClusteredIndex is null, False otherwise.</returns>
        public bool IsHasClusteredIndexNull()
        {
             return this.DataRecord.IsDBNull(m_HasClusteredIndexOrdinal);
        }
        
        /// <summary>
        /// Returns True if HasPrimaryKey is null in the qrySchemaTables underlying record.
        /// </summary>
        /// <returns>True if HasPrimaryKey is null, False otherwise.</returns>
        public bool IsHasPrimaryKeyNull()
        {
             return this.DataRecord.IsDBNull(m_HasPrimaryKeyOrdinal);
        }
        #endregion

    }
}
