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
    public class viewtblReservedWordSourceDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a viewtblReservedWordSource.
        /// </summary>
        public viewtblReservedWordSourceDataReaderBase() : base()
        {
            // Each reader gets its own connection from the factory at construction, so every
            // Select method below runs against the connection created here.
            DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.Connection = dao.CreateConnection();
        }
        
        #region Column Value Properties
        
        /// <summary>
        /// Gets the value for the KeywordSourceID column.
        /// </summary>
        /// <value>A <see cref="int"/> value from the underlying <see cref="IDataRecord"/>.</value>
        public int KeywordSourceID 
        {
            get
            {
                // KeywordSourceID is read without a try/catch and has no IsKeywordSourceIDNull
                // helper, so a DBNull value surfaces as a raw InvalidCastException.
                return (int) this.DataRecord[m_KeywordSourceIDOrdinal];
            }
        }
        
        /// <summary>
        /// Gets the value for the KeywordSourceDesc column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string KeywordSourceDesc 
        {
            get
            {
                try
                {
                    // A DBNull field makes the cast throw InvalidCastException, which is rewrapped
                    // as StrongTypingException; IsKeywordSourceDescNull lets callers check first.
                    return (string) this.DataRecord[m_KeywordSourceDescOrdinal];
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
        protected int m_KeywordSourceIDOrdinal;
        protected int m_KeywordSourceDescOrdinal;
        #endregion

        /// <summary>
        /// Given the configured column names for this result set, this method determines and stores the column
        /// ordinals so the underlying field values can be returned in their proper strongly-typed representation.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            ///Gets the column ordinal for the KeywordSourceID column.
            m_KeywordSourceIDOrdinal = this.DataReader.GetOrdinal("KeywordSourceID");
            ///Gets the column ordinal for the KeywordSourceDesc column.
            m_KeywordSourceDescOrdinal = this.DataReader.GetOrdinal("KeywordSourceDesc");
        }

        #region Data Retrieval Methods

        /// <summary>
        /// Maps all rows to a viewtblReservedWordSource table.
        /// </summary>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectAll()
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The result set must expose KeywordSourceID and KeywordSourceDesc, or GetOrdinal
            // throws.
            this.CommandSelect.CommandText = "gp_viewtblReservedWordSource_SelectAll";
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a viewtblReservedWordSource table based on the query definition.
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
                // The default view name keeps the view prefix twice because it is formed by
                // prefixing the reader name, which already starts with view.
                queryDefinition.TableName = "viewviewtblReservedWordSource";
			}
            queryDefinition.BuildCommand(this.CommandSelect);
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a viewtblReservedWordSource table based on a unique key.
        /// </summary>
        /// <param name="KeywordSourceID">a KeywordSourceID value.</param>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectByKeywordSourceID(int KeywordSourceID)
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The single integer key is passed as an OLE DB Integer, matching the Int32 property
            // read back.
            this.CommandSelect.CommandText = "gp_viewtblReservedWordSource_SelectByKeywordSourceID";
            /// Create the KeywordSourceID parameter
            this.CommandSelect.Parameters.Add(dao.CreateCommandParameter("@KeywordSourceID", OleDbType.Integer, KeywordSourceID));
            return this.OpenReader();
        }
        
        #endregion
        
        #region Helper Methods
        
        /// <summary>
        /// Returns True if KeywordSourceDesc is null in the viewtblReservedWordSource underlying record.
        /// </summary>
        /// <returns>True if KeywordSourceDesc is null, False otherwise.</returns>
        public bool IsKeywordSourceDescNull()
        {
             return this.DataRecord.IsDBNull(m_KeywordSourceDescOrdinal);
        }
        #endregion

    }
}
