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
    ///    <see cref="CYVETO.SQLAuditor.RAD.DataAccess.Readers.viewschemaTriggersDataReader" />
    ///    and is generated from the stored procedures :
    ///    <list type="bullet">
    ///       <item>gp_viewschemaTriggers_SelectByTriggerOwnerAndTriggerName</item>
    ///       <item>gp_viewschemaTriggers_SelectAll</item>
    ///    </list>
    /// </summary>
    [Serializable]
    public class viewschemaTriggersDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// Ordinals are stored once per result set, so each property indexes the row by position
        /// instead of looking up the column name.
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

        /// <summary>
        ///    This is the constructor for this class.  Construction of a data reader
    ///    through this contructor will establish a database connection.
        /// </summary>
        public viewschemaTriggersDataReaderBase()
        {
            // Setup the connection for this DataReader.
            DatabaseAccessObjectFactory objDataObjectFactory = CommonFactory.CreateDataObjectFactory();
            // Every reader opens its own connection and does not take part in a caller's
            // transaction.
            this.Connection = objDataObjectFactory.CreateConnection();
        }
        
        public string TriggerOwner { 
            get {
     			// A DBNull value makes the cast fail; the catch turns that into a
     			// StrongTypingException. Call IsTriggerOwnerNull first if the column may be null.
     			try	
        		{
            		return (string) DataRecord[m_TriggerOwnerOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public string TriggerName { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_TriggerNameOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public string TriggerFor { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_TriggerForOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public string TriggerForOwner { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_TriggerForOwnerOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public string TriggerForName { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_TriggerForNameOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public DateTime CreateDate { 
            get {
     			try	
        		{
            		// DateTime is a value type, so a DBNull here is also reported as a
            		// StrongTypingException rather than returned as a default value.
            		return (DateTime) DataRecord[m_CreateDateOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        /// <summary>
        /// There is no try/catch and no Is...Null method here, so a DBNull in this column throws a
        /// raw InvalidCastException.
        /// </summary>
        public Boolean Insert { 
            get {
                return (Boolean) DataRecord[m_InsertOrdinal];
            }
        }

        public Boolean Update { 
            get {
                return (Boolean) DataRecord[m_UpdateOrdinal];
            }
        }

        public Boolean Delete { 
            get {
                return (Boolean) DataRecord[m_DeleteOrdinal];
            }
        }

        public string Type { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_TypeOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public string SQLScript { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_SQLScriptOrdinal];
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
            // GetOrdinal throws if the result set has no column with this name, so every procedure
            // and query used by this reader must return all eleven columns.
            m_TriggerOwnerOrdinal = DataReader.GetOrdinal("TriggerOwner");
            m_TriggerNameOrdinal = DataReader.GetOrdinal("TriggerName");
            m_TriggerForOrdinal = DataReader.GetOrdinal("TriggerFor");
            m_TriggerForOwnerOrdinal = DataReader.GetOrdinal("TriggerForOwner");
            m_TriggerForNameOrdinal = DataReader.GetOrdinal("TriggerForName");
            m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
            // These column names match SQL keywords, so a query object that builds the select list
            // must quote them.
            m_InsertOrdinal = DataReader.GetOrdinal("Insert");
            m_UpdateOrdinal = DataReader.GetOrdinal("Update");
            m_DeleteOrdinal = DataReader.GetOrdinal("Delete");
            m_TypeOrdinal = DataReader.GetOrdinal("Type");
            m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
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
            this.CommandSelect.CommandText = "gp_viewschemaTriggers_SelectAll";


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

            // An empty table name falls back to this view. queryDefinition is not checked for
            // null, so a null argument throws NullReferenceException.
            if(queryDefinition.TableName.Length == 0)
            {
                 queryDefinition.TableName = "viewviewschemaTriggers";
            }

            // Create the filter, placing the parameters in the command.
            queryDefinition.BuildCommand(this.CommandSelect);


            // Open the data reader.
            return OpenReader();
        }

        /// <summary>
        ///    Gets the method using the  
        ///    <b>gp_viewschemaTriggers_SelectByTriggerOwnerAndTriggerName</b> stored procedure to
        ///    get a sepecific row from the database.
        /// </summary>
        /// <param name="TriggerOwner">TriggerOwner.</param>
        /// <param name="TriggerName">TriggerName.</param>
        /// <returns>
        ///    A Boolean value indicating whether data was successfully returned.
        /// </returns>
        public bool SelectByTriggerOwnerAndTriggerName(string TriggerOwner, string TriggerName)
        {
            // Create the command that gets the data.
            DatabaseAccessObjectFactory objDataObjectFactory = CommonFactory.CreateDataObjectFactory();
            // Each Select method replaces CommandSelect, so only the most recent query is held.
            this.CommandSelect = objDataObjectFactory.CreateCommand(this.Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_viewschemaTriggers_SelectByTriggerOwnerAndTriggerName";

            // Create and set the parameters.
            this.CommandSelect.Parameters.Add(
                objDataObjectFactory.CreateCommandParameter(
                    "@TriggerOwner",
                    System.Data.OleDb.OleDbType.VarWChar,
                    255,
                    TriggerOwner));
            // The parameters are declared with a size of 255, so a longer name may be truncated by
            // the provider.
            this.CommandSelect.Parameters.Add(
                objDataObjectFactory.CreateCommandParameter(
                    "@TriggerName",
                    System.Data.OleDb.OleDbType.VarWChar,
                    255,
                    TriggerName));


            // Open the data reader.
            return OpenReader();
        }

        /// <summary>
        /// Check this before reading TriggerOwner when the column may be null, because the property
        /// throws on DBNull.
        /// </summary>
        public bool IsTriggerOwnerNull() {
            return DataRecord.IsDBNull(m_TriggerOwnerOrdinal);
        }

        public bool IsTriggerNameNull() {
            return DataRecord.IsDBNull(m_TriggerNameOrdinal);
        }

        public bool IsTriggerForNull() {
            return DataRecord.IsDBNull(m_TriggerForOrdinal);
        }

        public bool IsTriggerForOwnerNull() {
            return DataRecord.IsDBNull(m_TriggerForOwnerOrdinal);
        }

        public bool IsTriggerForNameNull() {
            return DataRecord.IsDBNull(m_TriggerForNameOrdinal);
        }

        public bool IsCreateDateNull() {
            return DataRecord.IsDBNull(m_CreateDateOrdinal);
        }

      

        public bool IsTypeNull() {
            return DataRecord.IsDBNull(m_TypeOrdinal);
        }

        public bool IsSQLScriptNull() {
            return DataRecord.IsDBNull(m_SQLScriptOrdinal);
        }
    }
}
