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
    ///    <see cref="CYVETO.SQLAuditor.RAD.DataAccess.Readers.tblOptionsDataTypeDataReader" />
    ///    and is generated from the stored procedures :
    ///    <list type="bullet">
    ///       <item>gp_tblOptionsDataType_SelectByDataTypeID</item>
    ///       <item>gp_tblOptionsDataType_SelectAll</item>
    ///    </list>
    /// </summary>
    [Serializable]
    public class tblOptionsDataTypeDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        /// The cached ordinals are valid only for the result set opened most recently.
        /// </summary>
        protected int m_DataTypeIDOrdinal;
        protected int m_NameOrdinal;
        protected int m_DataLengthOrdinal;
        protected int m_ChangeableOrdinal;

        /// <summary>
        ///    This is the constructor for this class.  Construction of a data reader
    ///    through this contructor will establish a database connection.
        /// </summary>
        public tblOptionsDataTypeDataReaderBase()
        {
            // Setup the connection for this DataReader.
            DatabaseAccessObjectFactory objDataObjectFactory = CommonFactory.CreateDataObjectFactory();
            this.Connection = objDataObjectFactory.CreateConnection();
        }
        
        public int DataTypeID { 
            get {
                // There is no null guard; a DBNull or a non-int column throws
                // InvalidCastException.
                return (int) DataRecord[m_DataTypeIDOrdinal];
            }
        }

        public string Name { 
            get {
     			try	
        		{
            		return (string) DataRecord[m_NameOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public Int16 DataLength { 
            get {
     			try	
        		{
            		// The cast needs a 16-bit value; an int column fails here and is reported with
            		// the DBNull message.
            		return (Int16) DataRecord[m_DataLengthOrdinal];
            	}
        		catch(InvalidCastException ex)
        		{
        			throw new StrongTypingException("Cannot get value because it is DBNull.", ex);
        	}
            }
        }

        public Boolean Changeable { 
            get {
                // Changeable has no Is...Null method, so the column is expected never to be null.
                return (Boolean) DataRecord[m_ChangeableOrdinal];
            }
        }

        /// <summary>
        ///    This method set each of the column ordinals
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            // GetOrdinal throws if any of these four columns is missing from the result set.
            m_DataTypeIDOrdinal = DataReader.GetOrdinal("DataTypeID");
            m_NameOrdinal = DataReader.GetOrdinal("Name");
            m_DataLengthOrdinal = DataReader.GetOrdinal("DataLength");
            m_ChangeableOrdinal = DataReader.GetOrdinal("Changeable");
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
            this.CommandSelect.CommandText = "gp_tblOptionsDataType_SelectAll";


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

            // An empty table name defaults to this view; a null argument throws before the query
            // is built.
            if(queryDefinition.TableName.Length == 0)
            {
                 queryDefinition.TableName = "viewtblOptionsDataType";
            }

            // Create the filter, placing the parameters in the command.
            queryDefinition.BuildCommand(this.CommandSelect);


            // Open the data reader.
            return OpenReader();
        }

        /// <summary>
        ///    Gets the method using the  
        ///    <b>gp_tblOptionsDataType_SelectByDataTypeID</b> stored procedure to
        ///    get a sepecific row from the database.
        /// </summary>
        /// <param name="DataTypeID">DataTypeID.</param>
        /// <returns>
        ///    A Boolean value indicating whether data was successfully returned.
        /// </returns>
        public bool SelectByDataTypeID(int DataTypeID)
        {
            // Create the command that gets the data.
            DatabaseAccessObjectFactory objDataObjectFactory = CommonFactory.CreateDataObjectFactory();
            // Selects a single data type by its integer ID.
            this.CommandSelect = objDataObjectFactory.CreateCommand(this.Connection, CommandType.StoredProcedure);
            this.CommandSelect.CommandText = "gp_tblOptionsDataType_SelectByDataTypeID";

            // Create and set the parameters.
            this.CommandSelect.Parameters.Add(
                objDataObjectFactory.CreateCommandParameter(
                    "@DataTypeID",
                    System.Data.OleDb.OleDbType.Integer,
                    DataTypeID));


            // Open the data reader.
            return OpenReader();
        }

        /// <summary>
        /// Only Name and DataLength have null checks; DataTypeID and Changeable are read without
        /// one.
        /// </summary>
        public bool IsNameNull() {
            return DataRecord.IsDBNull(m_NameOrdinal);
        }

        public bool IsDataLengthNull() {
            return DataRecord.IsDBNull(m_DataLengthOrdinal);
        }

      
    }
}
