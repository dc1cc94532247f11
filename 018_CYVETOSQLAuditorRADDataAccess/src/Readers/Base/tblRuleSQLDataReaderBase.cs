using System;
using System.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    using global::RAD.AppFramework;
using global::RAD.AppFramework.Data;
using global::RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
    
    /// <summary>
    ///    This is the base class for 
    ///    <see cref="CYVETO.SQLAuditor.RAD.DataAccess.Readers.tblRuleSQLDataReader" />
    ///    and is generated from the stored procedures :
    ///    <list type="bullet">
    ///       <item>gp_tblRuleSQL_SelectByRuleSQLIDAndServerVersion</item>
    ///       <item>gp_tblRuleSQL_SelectAll</item>
    ///    </list>
    /// </summary>
    [Serializable]
    public class tblRuleSQLDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// Column positions are cached from the current result set by SetColumnOrdinals.
        /// </summary>
        protected int m_RuleSQLIDOrdinal;
        protected int m_ServerVersionOrdinal;
        protected int m_SQLStatementOrdinal;

        /// <summary>
        ///    This is the constructor for this class.  Construction of a data reader
    ///    through this contructor will establish a database connection.
        /// </summary>
        public tblRuleSQLDataReaderBase()
        {
            // Setup the connection for this DataReader.
            DatabaseAccessObjectFactory objDataObjectFactory = CommonFactory.CreateDataObjectFactory();
            this.Connection = objDataObjectFactory.CreateConnection();
        }
        
        public string RuleSQLID { 
            get {
     			try	
        		{
            		// RuleSQLID is read as a string even though it is a key; DBNull becomes a
            		// StrongTypingException.
            		return (string) DataRecord[m_RuleSQLIDOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public string ServerVersion { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_ServerVersionOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public string SQLStatement { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_SQLStatementOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        /// <summary>
        ///    This method set each of the column ordinals
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            // Every procedure or query used with this reader must return these three columns.
            m_RuleSQLIDOrdinal = DataReader.GetOrdinal("RuleSQLID");
            m_ServerVersionOrdinal = DataReader.GetOrdinal("ServerVersion");
            m_SQLStatementOrdinal = DataReader.GetOrdinal("SQLStatement");
        }

        /// <summary>
        ///    Shortcut method that executes a SELECT query to return all rows.
        /// </summary>
        /// <returns>
        ///    A Boolean value indicating whether data was successfully returned.
        /// </returns>
        public bool SelectAll()
        {
            // Create the command that gets the data.
            DatabaseAccessObjectFactory objDataObjectFactory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = objDataObjectFactory.CreateCommand(this.Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_tblRuleSQL_SelectAll";


            // Open the data reader.
            return OpenReader();
        }

  	 /// <summary>
        ///    Shortcut method that executes a SELECT query with a query definition
        ///    passed in.
        /// </summary>
        /// <param name="queryDefinition">
        ///    Query definition that defines the parameters and columns in the select.
        /// </param>
        /// <returns>
        ///    A Boolean value indicating whether data was successfully returned.
        /// </returns>
        public bool SelectByQuery(Query queryDefinition)
        {

            DatabaseAccessObjectFactory objDataObjectFactory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = objDataObjectFactory.CreateCommand(this.Connection,
                CommandType.Text);

            // Queries without a table name run against this view; queryDefinition must not be
            // null.
            if(queryDefinition.TableName.Length == 0)
            {
                 queryDefinition.TableName = "viewtblRuleSQL";
            }

            // Create the filter, placing the parameters in the command.
            queryDefinition.BuildCommand(this.CommandSelect);


            // Open the data reader.
            return OpenReader();
        }

        /// <summary>
        ///    Gets the method using the  
        ///    <b>gp_tblRuleSQL_SelectByRuleSQLIDAndServerVersion</b> stored procedure to
        ///    get a sepecific row from the database.
        /// </summary>
        /// <param name="RuleSQLID">RuleSQLID.</param>
        /// <param name="ServerVersion">ServerVersion.</param>
        /// <returns>
        ///    A Boolean value indicating whether data was successfully returned.
        /// </returns>
        public bool SelectByRuleSQLIDAndServerVersion(string RuleSQLID, string ServerVersion)
        {
            // Create the command that gets the data.
            DatabaseAccessObjectFactory objDataObjectFactory = CommonFactory.CreateDataObjectFactory();
            // Selects rows by the pair of rule ID and server version.
            this.CommandSelect = objDataObjectFactory.CreateCommand(this.Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_tblRuleSQL_SelectByRuleSQLIDAndServerVersion";

            // Create and set the parameters.
            this.CommandSelect.Parameters.Add(
                objDataObjectFactory.CreateCommandParameter(
                    "@RuleSQLID",
                    System.Data.OleDb.OleDbType.VarWChar,
                    20,
                    RuleSQLID));
            // The declared sizes of 20 and 15 are passed with the values; longer inputs may be cut
            // short by the provider.
            this.CommandSelect.Parameters.Add(
                objDataObjectFactory.CreateCommandParameter(
                    "@ServerVersion",
                    System.Data.OleDb.OleDbType.VarWChar,
                    15,
                    ServerVersion));


            // Open the data reader.
            return OpenReader();
        }

        /// <summary>
        /// Check before reading the matching property, which throws StrongTypingException on
        /// DBNull.
        /// </summary>
        public bool IsRuleSQLIDNull() {
            return DataRecord.IsDBNull(m_RuleSQLIDOrdinal);
        }

        public bool IsServerVersionNull() {
            return DataRecord.IsDBNull(m_ServerVersionOrdinal);
        }

        public bool IsSQLStatementNull() {
            return DataRecord.IsDBNull(m_SQLStatementOrdinal);
        }
    }
}
