using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.OleDb;
using System.EnterpriseServices;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// Base class for viewtblRuleSQL data retrieval.
    /// </summary>
    /// <remarks>
    /// Inherited from StronglyTypedDataReader to provide convenient access to column metadata.
    /// Also provides strongly-typed access to the data record
    /// </remarks>
    public class viewtblRuleSQLDataReaderBase : global::RAD.AppFramework.Data.StronglyTypedDataReader
    {
        /// <summary>
        /// These ordinals are looked up by column name and stored, so the properties can read by
        /// position.
        /// </summary>
        protected int m_RuleSQLIDOrdinal;   // Column Ordinal cache
        protected int m_ServerVersionOrdinal;   // Column Ordinal cache
        protected int m_SQLStatementOrdinal;   // Column Ordinal cache
        /// <summary>
        /// Every instance creates its own connection from the common factory.
        /// </summary>
        public viewtblRuleSQLDataReaderBase() : base()
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            Connection = factory.CreateConnection();
        }

        #region Data Properties

        /// <summary>
        /// Throws StrongTypingException when the column is DBNull. Call IsRuleSQLIDNull first when
        /// the value can be missing.
        /// </summary>
        public string RuleSQLID
        {
            get
            {
                try
                {
                    return (string)DataRecord[m_RuleSQLIDOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }

        public string ServerVersion
        {
            get
            {
                try
                {
                    return (string)DataRecord[m_ServerVersionOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }

        public string SQLStatement
        {
            get
            {
                try
                {
                    return (string)DataRecord[m_SQLStatementOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        #endregion        

        #region SetColumnOrdinals
        protected override void SetColumnOrdinals() 
        {
            m_RuleSQLIDOrdinal = DataReader.GetOrdinal("RuleSQLID");
            m_ServerVersionOrdinal = DataReader.GetOrdinal("ServerVersion");
            m_SQLStatementOrdinal = DataReader.GetOrdinal("SQLStatement");
        }
        #endregion


        #region Data Select Methods
        /// <summary>
        /// Opens the Select All command and opens the data reader for reading.
        /// </summary>
        /// <returns>True if data was found, otherwise false.</returns>
        public bool SelectAll() 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            CommandSelect.CommandText = "gp_viewtblRuleSQL_SelectAll";

            
            return OpenReader();        
        }
        
        /// <summary>
        /// Opens the Select By Query command and opens the data reader for reading.
        /// </summary>
        /// <returns>True if data was found, otherwise false.</returns>
        public bool SelectByQuery(global::RAD.AppFramework.QueryObjects.Query queryDefinition) 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            CommandSelect = factory.CreateCommand(Connection, CommandType.Text);
            // An empty TableName is set to viewviewtblRuleSQL, which changes the caller's query
            // object. A null query throws before any command runs.
            if (queryDefinition.TableName.Length == 0)
            {
                queryDefinition.TableName = "viewviewtblRuleSQL";
            }
                queryDefinition.BuildCommand(CommandSelect);
            
            return OpenReader();
        }
        
        /// <summary>
        /// Opens the Select By RuleSQLIDAndServerVersion command and opens the data reader for reading.
        /// </summary>
        /// <returns>True if data was found, otherwise false.</returns>
        public bool SelectByRuleSQLIDAndServerVersion(string RuleSQLID, string ServerVersion) 
        {
            DatabaseAccessObjectFactory factory = CommonFactory.CreateDataObjectFactory();
            CommandSelect = factory.CreateCommand(Connection, CommandType.StoredProcedure);
            CommandSelect.CommandText = "gp_viewtblRuleSQL_SelectByRuleSQLIDAndServerVersion";

            CommandSelect.Parameters.Add(factory.CreateCommandParameter("@RuleSQLID", OleDbType.VarWChar, 20, RuleSQLID));
            CommandSelect.Parameters.Add(factory.CreateCommandParameter("@ServerVersion", OleDbType.VarWChar, 15, ServerVersion));

            return OpenReader();
        }
        #endregion

        #region IsNull Methods
        public bool IsRuleSQLIDNull()
        {
            return DataRecord.IsDBNull(m_RuleSQLIDOrdinal);
        }

        public bool IsServerVersionNull()
        {
            return DataRecord.IsDBNull(m_ServerVersionOrdinal);
        }

        public bool IsSQLStatementNull()
        {
            return DataRecord.IsDBNull(m_SQLStatementOrdinal);
        }
		#endregion
    }
}
