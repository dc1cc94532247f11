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
    public class qryScriptRuleDbCollationVsServerCollationDataReader : qryScriptRuleDbCollationVsServerCollationDataReaderBase
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a qryScriptRuleDbCollationVsServerCollation.
        /// </summary>
        public qryScriptRuleDbCollationVsServerCollationDataReader() : base()
        {

        }
    }
}

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Takes the result of an executed database command and produces an object with methods for more explicit data retrieval.
    /// </summary>
    public class qryScriptRuleDbCollationVsServerCollationDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// Constructor for creating a strongly-typed data reader from a qryScriptRuleDbCollationVsServerCollation.
        /// </summary>
        public qryScriptRuleDbCollationVsServerCollationDataReaderBase() : base()
        {
            // Each reader gets its own connection from the factory at construction, so every
            // Select method below runs against the connection created here.
            DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.Connection = dao.CreateConnection();
        }
        
        #region Column Value Properties
        
        /// <summary>
        /// Gets the value for the ServerName column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string ServerName 
        {
            get
            {
                try
                {
                    // A DBNull field makes the cast throw InvalidCastException, which is rewrapped
                    // as StrongTypingException; IsServerNameNull lets callers check first.
                    return (string) this.DataRecord[m_ServerNameOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    // Any other InvalidCastException, such as a non-string column, is reported
                    // with this same DBNull message.
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the ServerCollation column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string ServerCollation 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_ServerCollationOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the DatabaseName column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string DatabaseName 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_DatabaseNameOrdinal];
                }
                catch (System.InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        
        /// <summary>
        /// Gets the value for the DatabaseCollation column.
        /// </summary>
        /// <value>A <see cref="string"/> value from the underlying <see cref="IDataRecord"/>.</value>
        /// <exception cref="System.Data.StrongTypingException">If the underlying value is <see cref="DBNull.Value"/>.</exception>
        public string DatabaseCollation 
        {
            get
            {
                try
                {
                    return (string) this.DataRecord[m_DatabaseCollationOrdinal];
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
        protected int m_ServerNameOrdinal;
        protected int m_ServerCollationOrdinal;
        protected int m_DatabaseNameOrdinal;
        protected int m_DatabaseCollationOrdinal;
        #endregion

        /// <summary>
        /// Given the configured column names for this result set, this method determines and stores the column
        /// ordinals so the underlying field values can be returned in their proper strongly-typed representation.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            ///Gets the column ordinal for the ServerName column.
            m_ServerNameOrdinal = this.DataReader.GetOrdinal("ServerName");
            ///Gets the column ordinal for the ServerCollation column.
            m_ServerCollationOrdinal = this.DataReader.GetOrdinal("ServerCollation");
            ///Gets the column ordinal for the DatabaseName column.
            m_DatabaseNameOrdinal = this.DataReader.GetOrdinal("DatabaseName");
            ///Gets the column ordinal for the DatabaseCollation column.
            m_DatabaseCollationOrdinal = this.DataReader.GetOrdinal("DatabaseCollation");
        }

        #region Data Retrieval Methods

        /// <summary>
        /// Maps all rows to a qryScriptRuleDbCollationVsServerCollation table.
        /// </summary>
        /// <returns>True if the operation succeeded, false otherwise.</returns>
        public bool SelectAll()
        {
			DatabaseAccessObjectFactory dao = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = dao.CreateCommand(this.Connection, CommandType.StoredProcedure);
            // The result set must expose ServerName, ServerCollation, DatabaseName and
            // DatabaseCollation by those exact names, or GetOrdinal throws.
            this.CommandSelect.CommandText = "gp_qryScriptRuleDbCollationVsServerCollation_SelectAll";
            return this.OpenReader();
        }

        /// <summary>
        /// Maps all rows to a qryScriptRuleDbCollationVsServerCollation table based on the query definition.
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
                queryDefinition.TableName = "viewqryScriptRuleDbCollationVsServerCollation";
			}
            queryDefinition.BuildCommand(this.CommandSelect);
            return this.OpenReader();
        }

        #endregion
        
        #region Helper Methods
        
        /// <summary>
        /// Returns True if ServerName is null in the qryScriptRuleDbCollationVsServerCollation underlying record.
        /// </summary>
        /// <returns>True if ServerName is null, False otherwise.</returns>
        public bool IsServerNameNull()
        {
             // Call these before the matching property to avoid its StrongTypingException on a
             // null column.
             return this.DataRecord.IsDBNull(m_ServerNameOrdinal);
        }
        
        /// <summary>
        /// Returns True if ServerCollation is null in the qryScriptRuleDbCollationVsServerCollation underlying record.
        /// </summary>
        /// <returns>True if ServerCollation is null, False otherwise.</returns>
        public bool IsServerCollationNull()
        {
             return this.DataRecord.IsDBNull(m_ServerCollationOrdinal);
        }
        
        /// <summary>
        /// Returns True if DatabaseName is null in the qryScriptRuleDbCollationVsServerCollation underlying record.
        /// </summary>
        /// <returns>True if DatabaseName is null, False otherwise.</returns>
        public bool IsDatabaseNameNull()
        {
             return this.DataRecord.IsDBNull(m_DatabaseNameOrdinal);
        }
        
        /// <summary>
        /// Returns True if DatabaseCollation is null in the qryScriptRuleDbCollationVsServerCollation underlying record.
        /// </summary>
        /// <returns>True if DatabaseCollation is null, False otherwise.</returns>
        public bool IsDatabaseCollationNull()
        {
             return this.DataRecord.IsDBNull(m_DatabaseCollationOrdinal);
        }
        #endregion

    }
}
