using System;
using System.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
using RAD.AppFramework.Data;
using System.Data.OleDb;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Takes the result of an executed database command and produces an object with methods for more explicit data retrieval.
    /// </summary>
    public class viewtblReservedWordsDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a viewtblReservedWords.
        /// </summary>
        public viewtblReservedWordsDataReaderBase() : base()
        {
            // Each reader gets its own connection from the factory at construction, so every
            // Select method below runs against the connection created here.
            DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.Connection = dao.CreateConnection();
        }
        
        #region Column Value Properties
        
        /// <summary>
        /// Gets the value for the KeywordID column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string KeywordID 
        {
            get
            {
                try
                {
                    // KeywordID is a string key, so the cast fails only on DBNull or a non-string
                    // column, both reported as StrongTypingException.
                    return (string) this.DataRecord[m_KeywordIDOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the KeywordSourceID column.
        /// </summary>
        /// <value>A <see cref="int"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public int KeywordSourceID 
        {
            get
            {
                try
                {
                    // Here, unlike the reserved-word source reader, a DBNull KeywordSourceID is
                    // wrapped as StrongTypingException and can be tested with
                    // IsKeywordSourceIDNull.
                    return (int) this.DataRecord[m_KeywordSourceIDOrdinal];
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
        protected int m_KeywordIDOrdinal;
        protected int m_KeywordSourceIDOrdinal;
        #endregion

        /// <summary>
        /// Given the configured column names for this result set, this method determines and stores the column
        /// ordinals so the underlying field values can be returned in their proper strongly-typed representation.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            ///Gets the column ordinal for the KeywordID column.
            m_KeywordIDOrdinal = this.DataReader.GetOrdinal("KeywordID");
            ///Gets the column ordinal for the KeywordSourceID column.
            m_KeywordSourceIDOrdinal = this.DataReader.GetOrdinal("KeywordSourceID");
        }

        #region Data Retrieval Methods

        /// <summary>
        /// Maps all rows to a viewtblReservedWords table.
        /// </summary>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectAll()
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The result set must expose KeywordID and KeywordSourceID, or GetOrdinal throws.
            this.CommandSelect.CommandText = "gp_viewtblReservedWords_SelectAll";
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a viewtblReservedWords table based on the query definition.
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
                queryDefinition.TableName = "viewviewtblReservedWords";
			}
            queryDefinition.BuildCommand(this.CommandSelect);
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a viewtblReservedWords table based on a unique key.
        /// </summary>
        /// <param name="KeywordID">a KeywordID value.</param>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectByKeywordID(string KeywordID)
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The key parameter is declared with a size of 50, so keep it in step with the
            // procedure's declared parameter length.
            this.CommandSelect.CommandText = "gp_viewtblReservedWords_SelectByKeywordID";
            /// Create the KeywordID parameter
            this.CommandSelect.Parameters.Add(dao.CreateCommandParameter("@KeywordID", OleDbType.VarWChar, 50, KeywordID));
            return this.OpenReader();
        }
        
        #endregion
        
        #region Helper Methods
        
        /// <summary>
        /// Returns True if KeywordID is null in the viewtblReservedWords underlying record.
        /// </summary>
        /// <returns>True if KeywordID is null, False otherwise.</returns>
        public bool IsKeywordIDNull()
        {
             // Call these before the matching property to avoid its StrongTypingException on a
             // null column.
             return this.DataRecord.IsDBNull(m_KeywordIDOrdinal);
        }
        
        /// <summary>
        /// Returns True if KeywordSourceID is null in the viewtblReservedWords underlying record.
        /// </summary>
        /// <returns>True if KeywordSourceID is null, False otherwise.</returns>
        public bool IsKeywordSourceIDNull()
        {
             return this.DataRecord.IsDBNull(m_KeywordSourceIDOrdinal);
        }
        #endregion

    }
}
