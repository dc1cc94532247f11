namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    using System;
    using System.Data;
    using System.Data.OleDb;
    using System.Web;
    using global::RAD.AppFramework.Data;
    using global::RAD.AppFramework.QueryObjects;
    using CYVETO.SQLAuditor.RAD.Common;

    /// <summary>
    /// DataReader class for schemaRulesDataReader methods and properties
    /// object that represents the vw_schemaRules view.
    /// </summary>
    public class schemaRulesDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        ///  Constructor that will create a DatabaseAccessObjectFactory and
        /// Connection object.
        /// </summary>
        public schemaRulesDataReaderBase() : base()
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // The constructor opens no connection itself. It only creates the Connection object
            // that every Select call reuses.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create a Connection object.
            Connection = databaseAccessObjectFactory.CreateConnection();
        }

        /// <summary>
        /// Method to return the Name field.
        /// </summary>
        public String Name
        {
            get
            {
                try
                {
                    // Reading DBNull through the String cast throws InvalidCastException, which is
                    // rethrown as StrongTypingException. Call IsNameNull first when Name may be
                    // null.
                    return ((String)(DataRecord[m_NameOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the Owner field.
        /// </summary>
        public String Owner
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_OwnerOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the CreateDate field.
        /// </summary>
        public DateTime CreateDate
        {
            get
            {
                try
                {
                    // Only a value stored as a boxed DateTime unboxes here. DBNull or any other
                    // type ends up as the StrongTypingException below.
                    return ((System.DateTime)(DataRecord[m_CreateDateOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the Text field.
        /// </summary>
        public String Text
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_TextOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the SQLScript field.
        /// </summary>
        public String SQLScript
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_SQLScriptOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// This method will set the DataReader column ordinal member variables.
        /// </summary>
        protected override void SetColumnOrdinals()
        {
            // Every name must exist in the result set, or GetOrdinal throws before any row can be
            // read.
            m_NameOrdinal = DataReader.GetOrdinal("Name");
            m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
            m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
            m_TextOrdinal = DataReader.GetOrdinal("Text");
            m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
        }

        /// <summary>
        /// Method to execute and open schemaRulesDataReader with all records.
        /// </summary>
        public Boolean SelectAll()
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // The factory is rebuilt per call, but the Connection from the constructor is shared.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create SELECT Command for this method.
            CommandSelect = databaseAccessObjectFactory.CreateCommand(Connection,
                                                                      CommandType.StoredProcedure);

            // Set the select CommandText.
            CommandSelect.CommandText = "gp_schemaRules_SelectAll";

            // Execute and open the DataReader.
            return (OpenReader());
        }

        /// <summary>
        /// Method to execute and open schemaRulesDataReader with a dynamic query.
        /// </summary>
        public Boolean SelectByQuery(Query queryDefinition)
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // queryDefinition and its TableName must be non-null, because .Length is read
            // directly.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create SELECT Command for this method.
            CommandSelect = databaseAccessObjectFactory.CreateCommand(Connection,
                                                                      CommandType.Text);

            //  Build the query text from the query definition.
            if (queryDefinition.TableName.Length == 0)
            {
                 queryDefinition.TableName = "viewschemaRules";
            }

            queryDefinition.BuildCommand(CommandSelect);

            // Execute and open the DataReader.
            return (OpenReader());
        }

        /// <summary>
        /// Method to execute and open schemaRulesDataReader by primary key.
        /// </summary>
        public Boolean SelectByNameAndOwner(System.String Name, System.String Owner)
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // The lookup uses both Name and Owner. The procedure receives exactly these two
            // values.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create SELECT Command for this method.
            CommandSelect = databaseAccessObjectFactory.CreateCommand(Connection,
                                                                      CommandType.StoredProcedure);

            // Set the select CommandText.
            CommandSelect.CommandText = "gp_schemaRules_SelectByNameAndOwner";

            // Add parameters.
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
            // OLE DB parameters are positional, so @Name must stay ahead of @Owner to match the
            // procedure's declaration.
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));

            // Execute and open the DataReader.
            return (OpenReader());
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsNameNull() 
        {
            // Test the null state with these methods before using the typed getters, which throw
            // on DBNull.
            return ( DataRecord.IsDBNull(m_NameOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsOwnerNull() 
        {
            return ( DataRecord.IsDBNull(m_OwnerOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsCreateDateNull() 
        {
            return ( DataRecord.IsDBNull(m_CreateDateOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsTextNull() 
        {
            return ( DataRecord.IsDBNull(m_TextOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsSQLScriptNull() 
        {
            return ( DataRecord.IsDBNull(m_SQLScriptOrdinal));
        }

        /// <summary>
        /// DataReader column ordinal member variables.
        /// </summary>
        protected int m_NameOrdinal;
        /// <summary>
        /// These ordinals stay 0 until SetColumnOrdinals runs, so reading fields before then
        /// indexes column 0.
        /// </summary>
        protected int m_OwnerOrdinal;
        protected int m_CreateDateOrdinal;
        protected int m_TextOrdinal;
        protected int m_SQLScriptOrdinal;
    }
}
