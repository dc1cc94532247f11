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
    ///    <see cref="CYVETO.SQLAuditor.RAD.DataAccess.Readers.viewschemaDatabasesDataReader" />
    ///    and is generated from the stored procedures :
    ///    <list type="bullet">
    ///       <item>gp_viewschemaDatabases_SelectByDatabaseServerAndDatabaseName</item>
    ///       <item>gp_viewschemaDatabases_SelectAll</item>
    ///    </list>
    /// </summary>
    [Serializable]
    public class viewschemaDatabasesDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// Ordinals are set by SetColumnOrdinals every time a result set is opened, and properties
        /// read by position.
        /// </summary>
        protected int m_DatabaseServerOrdinal;
        protected int m_DatabaseNameOrdinal;
        protected int m_DatabaseCurrentOrdinal;
        protected int m_VersionOrdinal;
        protected int m_CollationOrdinal;
        protected int m_TimesProcessedOrdinal;
        protected int m_SecondsAverageOrdinal;
        protected int m_LastProcessedDateOrdinal;

        /// <summary>
        ///    This is the constructor for this class.  Construction of a data reader
    ///    through this contructor will establish a database connection.
        /// </summary>
        public viewschemaDatabasesDataReaderBase()
        {
            // Setup the connection for this DataReader.
            DatabaseAccessObjectFactory objDataObjectFactory = CommonFactory.CreateDataObjectFactory();
            // The connection is created here, but it is opened only when OpenReader runs.
            this.Connection = objDataObjectFactory.CreateConnection();
        }
        
        public string DatabaseServer { 
            get {
     			try	
        		{
            		// A DBNull value fails the cast; check IsDatabaseServerNull first to avoid the
            		// StrongTypingException.
            		return (string) DataRecord[m_DatabaseServerOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public string DatabaseName { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_DatabaseNameOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        /// <summary>
        /// DatabaseCurrent has no null guard and no Is...Null method, so a DBNull here throws
        /// InvalidCastException.
        /// </summary>
        public Boolean DatabaseCurrent { 
            get {
                return (Boolean) DataRecord[m_DatabaseCurrentOrdinal];
            }
        }

        public string Version { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_VersionOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public string Collation { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_CollationOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public Int32 TimesProcessed { 
            get {
     			try	
        		{
            		// Unboxing requires the column to be exactly a 32-bit int; a column of another
            		// numeric type also fails the cast and is reported as a DBNull error.
            		return (Int32) DataRecord[m_TimesProcessedOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public Int32 SecondsAverage { 
            get {
     			try	
        		{
            		return (Int32) DataRecord[m_SecondsAverageOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public DateTime LastProcessedDate { 
            get {
     			try	
        		{
            		return (DateTime) DataRecord[m_LastProcessedDateOrdinal];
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
            // All eight columns must be present in every result set this reader opens, or
            // GetOrdinal throws.
            m_DatabaseServerOrdinal = DataReader.GetOrdinal("DatabaseServer");
            m_DatabaseNameOrdinal = DataReader.GetOrdinal("DatabaseName");
            m_DatabaseCurrentOrdinal = DataReader.GetOrdinal("DatabaseCurrent");
            m_VersionOrdinal = DataReader.GetOrdinal("Version");
            m_CollationOrdinal = DataReader.GetOrdinal("Collation");
            m_TimesProcessedOrdinal = DataReader.GetOrdinal("TimesProcessed");
            m_SecondsAverageOrdinal = DataReader.GetOrdinal("SecondsAverage");
            m_LastProcessedDateOrdinal = DataReader.GetOrdinal("LastProcessedDate");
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
            this.CommandSelect.CommandText = "gp_viewschemaDatabases_SelectAll";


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

            // An empty table name defaults to this view; a null queryDefinition throws
            // NullReferenceException.
            if(queryDefinition.TableName.Length == 0)
            {
                 queryDefinition.TableName = "viewviewschemaDatabases";
            }

            // Create the filter, placing the parameters in the command.
            queryDefinition.BuildCommand(this.CommandSelect);


            // Open the data reader.
            return OpenReader();
        }

        /// <summary>
        ///    Gets the method using the  
        ///    <b>gp_viewschemaDatabases_SelectByDatabaseServerAndDatabaseName</b> stored procedure to
        ///    get a sepecific row from the database.
        /// </summary>
        /// <param name="DatabaseServer">DatabaseServer.</param>
        /// <param name="DatabaseName">DatabaseName.</param>
        /// <returns>
        ///    A Boolean value indicating whether data was successfully returned.
        /// </returns>
        public bool SelectByDatabaseServerAndDatabaseName(string DatabaseServer, string DatabaseName)
        {
            // Create the command that gets the data.
            DatabaseAccessObjectFactory objDataObjectFactory = CommonFactory.CreateDataObjectFactory();
            this.CommandSelect = objDataObjectFactory.CreateCommand(this.Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_viewschemaDatabases_SelectByDatabaseServerAndDatabaseName";

            // Create and set the parameters.
            this.CommandSelect.Parameters.Add(
                objDataObjectFactory.CreateCommandParameter(
                    "@DatabaseServer",
                    System.Data.OleDb.OleDbType.VarWChar,
                    255,
                    DatabaseServer));
            // Both key parts are sent as Unicode strings declared with a size of 255.
            this.CommandSelect.Parameters.Add(
                objDataObjectFactory.CreateCommandParameter(
                    "@DatabaseName",
                    System.Data.OleDb.OleDbType.VarWChar,
                    255,
                    DatabaseName));


            // Open the data reader.
            return OpenReader();
        }

        public bool IsDatabaseServerNull() {
            return DataRecord.IsDBNull(m_DatabaseServerOrdinal);
        }

        public bool IsDatabaseNameNull() {
            return DataRecord.IsDBNull(m_DatabaseNameOrdinal);
        }

      

        public bool IsVersionNull() {
            return DataRecord.IsDBNull(m_VersionOrdinal);
        }

        public bool IsCollationNull() {
            return DataRecord.IsDBNull(m_CollationOrdinal);
        }

        /// <summary>
        /// Use before TimesProcessed, SecondsAverage or LastProcessedDate, whose getters throw on
        /// DBNull.
        /// </summary>
        public bool IsTimesProcessedNull() {
            return DataRecord.IsDBNull(m_TimesProcessedOrdinal);
        }

        public bool IsSecondsAverageNull() {
            return DataRecord.IsDBNull(m_SecondsAverageOrdinal);
        }

        public bool IsLastProcessedDateNull() {
            return DataRecord.IsDBNull(m_LastProcessedDateOrdinal);
        }
    }
}
