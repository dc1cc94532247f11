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
    /// DataReader class for gp_schemaKeys_SelectAllDataReader methods and properties
    /// object that represents the gp_schemaKeys_SelectAll stored procedure.
    /// </summary>
    public class gp_schemaKeys_SelectAllDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        ///  Constructor that will create a DatabaseAccessObjectFactory and
        /// Connection object.
        /// </summary>
        public gp_schemaKeys_SelectAllDataReaderBase() : base()
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // The Connection is created once here, and every Select call's command is built on it.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create a Connection object.
            Connection = databaseAccessObjectFactory.CreateConnection();
        }

        /// <summary>
        /// Method to return the ObjectOwner field.
        /// </summary>
        public String ObjectOwner
        {
            get
            {
                try
                {
                    // Reading DBNull through the cast throws InvalidCastException, which is
                    // rethrown as StrongTypingException. The same applies to every String and
                    // Int32 getter in this reader.
                    return ((String)(DataRecord[m_ObjectOwnerOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the ObjectName field.
        /// </summary>
        public String ObjectName
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_ObjectNameOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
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
        /// Method to return the KeyColumn field.
        /// </summary>
        public String KeyColumn
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_KeyColumnOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the ReferencedTableOwner field.
        /// </summary>
        public String ReferencedTableOwner
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_ReferencedTableOwnerOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the ReferencedTableName field.
        /// </summary>
        public String ReferencedTableName
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_ReferencedTableNameOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the ReferencedColumn field.
        /// </summary>
        public String ReferencedColumn
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_ReferencedColumnOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the ReferencedKey field.
        /// </summary>
        public String ReferencedKey
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_ReferencedKeyOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the Order field.
        /// </summary>
        public System.Int32 Order
        {
            get
            {
                try
                {
                    // Order is unboxed as Int32 in this reader, unlike the Boolean Order in the
                    // index reader. A value of another numeric type also lands in the DBNull
                    // message.
                    return ((System.Int32)(DataRecord[m_OrderOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the FillFactor field.
        /// </summary>
        public System.Int32 FillFactor
        {
            get
            {
                try
                {
                    return ((System.Int32)(DataRecord[m_FillFactorOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the Checked field.
        /// </summary>
        public System.Boolean Checked
        {
            get
            {
                // The Boolean getters have no try block and no Is...Null method, so DBNull here
                // throws a plain InvalidCastException.
                return ((System.Boolean)(DataRecord[m_CheckedOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the Clustered field.
        /// </summary>
        public System.Boolean Clustered
        {
            get
            {
                return ((System.Boolean)(DataRecord[m_ClusteredOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the ExcludeReplication field.
        /// </summary>
        public System.Boolean ExcludeReplication
        {
            get
            {
                return ((System.Boolean)(DataRecord[m_ExcludeReplicationOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the IsUpdateCascade field.
        /// </summary>
        public System.Boolean IsUpdateCascade
        {
            get
            {
                return ((System.Boolean)(DataRecord[m_IsUpdateCascadeOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the IsDeleteCascade field.
        /// </summary>
        public System.Boolean IsDeleteCascade
        {
            get
            {
                return ((System.Boolean)(DataRecord[m_IsDeleteCascadeOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the ID field.
        /// </summary>
        public System.Int32 ID
        {
            get
            {
                try
                {
                    // ID is the last column resolved in SetColumnOrdinals, and it can be checked
                    // with IsIDNull.
                    return ((System.Int32)(DataRecord[m_IDOrdinal]));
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
            // GetOrdinal throws IndexOutOfRangeException for any name missing from the procedure's
            // result set, so all sixteen names must be present.
            m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
            m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
            m_NameOrdinal = DataReader.GetOrdinal("Name");
            m_KeyColumnOrdinal = DataReader.GetOrdinal("KeyColumn");
            m_ReferencedTableOwnerOrdinal = DataReader.GetOrdinal("ReferencedTableOwner");
            m_ReferencedTableNameOrdinal = DataReader.GetOrdinal("ReferencedTableName");
            m_ReferencedColumnOrdinal = DataReader.GetOrdinal("ReferencedColumn");
            m_ReferencedKeyOrdinal = DataReader.GetOrdinal("ReferencedKey");
            // The name "Order" must match the result column exactly. The getter relies on this
            // cached position.
            m_OrderOrdinal = DataReader.GetOrdinal("Order");
            m_FillFactorOrdinal = DataReader.GetOrdinal("FillFactor");
            m_CheckedOrdinal = DataReader.GetOrdinal("Checked");
            m_ClusteredOrdinal = DataReader.GetOrdinal("Clustered");
            m_ExcludeReplicationOrdinal = DataReader.GetOrdinal("ExcludeReplication");
            m_IsUpdateCascadeOrdinal = DataReader.GetOrdinal("IsUpdateCascade");
            m_IsDeleteCascadeOrdinal = DataReader.GetOrdinal("IsDeleteCascade");
            m_IDOrdinal = DataReader.GetOrdinal("ID");
        }

        /// <summary>
        /// Method to execute and open gp_schemaKeys_SelectAllDataReader with all records.
        /// </summary>
        public Boolean SelectAll()
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // Each call replaces CommandSelect on the shared Connection, so only the latest
            // Select's command is kept.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create SELECT Command for this method.
            CommandSelect = databaseAccessObjectFactory.CreateCommand(Connection,
                                                                      CommandType.StoredProcedure);

            // Set the select CommandText.
            CommandSelect.CommandText = "gp_gp_schemaKeys_SelectAll_SelectAll";

            // Execute and open the DataReader.
            return (OpenReader());
        }

        /// <summary>
        /// Method to execute and open gp_schemaKeys_SelectAllDataReader with a dynamic query.
        /// </summary>
        public Boolean SelectByQuery(Query queryDefinition)
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // queryDefinition and its TableName must not be null, because .Length is read without
            // a check.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create SELECT Command for this method.
            CommandSelect = databaseAccessObjectFactory.CreateCommand(Connection,
                                                                      CommandType.Text);

            //  Build the query text from the query definition.
            if (queryDefinition.TableName.Length == 0)
            {
                 queryDefinition.TableName = "viewgp_schemaKeys_SelectAll";
            }

            // BuildCommand fills CommandSelect, which is a Text command, from the query
            // definition.
            queryDefinition.BuildCommand(CommandSelect);

            // Execute and open the DataReader.
            return (OpenReader());
        }

        /// <summary>
        /// Method to execute and open gp_schemaKeys_SelectAllDataReader by primary key.
        /// </summary>
        public Boolean SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder(System.String ObjectOwner, System.String ObjectName, System.String Name, System.String KeyColumn, System.String ReferencedTableOwner, System.String ReferencedTableName, System.String ReferencedColumn, System.Int32 Order)
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // The lookup requires all eight key values, seven strings and the integer Order.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create SELECT Command for this method.
            CommandSelect = databaseAccessObjectFactory.CreateCommand(Connection,
                                                                      CommandType.StoredProcedure);

            // Set the select CommandText.
            CommandSelect.CommandText = "gp_gp_schemaKeys_SelectAll_SelectByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder";

            // Add parameters.
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@ObjectOwner", OleDbType.VarWChar, 255, ObjectOwner));
            // OLE DB binds by position, so these parameters must stay in the procedure's declared
            // order, and @Order must stay last.
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@ObjectName", OleDbType.VarWChar, 255, ObjectName));
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@KeyColumn", OleDbType.VarWChar, 255, KeyColumn));
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@ReferencedTableOwner", OleDbType.VarWChar, 255, ReferencedTableOwner));
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@ReferencedTableName", OleDbType.VarWChar, 255, ReferencedTableName));
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@ReferencedColumn", OleDbType.VarWChar, 255, ReferencedColumn));
            // @Order goes through the overload without a size argument, as OleDbType.Integer,
            // while the string parameters above use size 255.
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@Order", OleDbType.Integer, Order));

            // Execute and open the DataReader.
            return (OpenReader());
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsObjectOwnerNull() 
        {
            // Call these null checks before the matching getters, which throw
            // StrongTypingException on DBNull.
            return ( DataRecord.IsDBNull(m_ObjectOwnerOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsObjectNameNull() 
        {
            return ( DataRecord.IsDBNull(m_ObjectNameOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsNameNull() 
        {
            return ( DataRecord.IsDBNull(m_NameOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsKeyColumnNull() 
        {
            return ( DataRecord.IsDBNull(m_KeyColumnOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsReferencedTableOwnerNull() 
        {
            return ( DataRecord.IsDBNull(m_ReferencedTableOwnerOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsReferencedTableNameNull() 
        {
            return ( DataRecord.IsDBNull(m_ReferencedTableNameOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsReferencedColumnNull() 
        {
            return ( DataRecord.IsDBNull(m_ReferencedColumnOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsReferencedKeyNull() 
        {
            return ( DataRecord.IsDBNull(m_ReferencedKeyOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsOrderNull() 
        {
            return ( DataRecord.IsDBNull(m_OrderOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsFillFactorNull() 
        {
            return ( DataRecord.IsDBNull(m_FillFactorOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsIDNull() 
        {
            // The Boolean columns Checked, Clustered, ExcludeReplication, IsUpdateCascade and
            // IsDeleteCascade have no null check here.
            return ( DataRecord.IsDBNull(m_IDOrdinal));
        }

        /// <summary>
        /// DataReader column ordinal member variables.
        /// </summary>
        protected int m_ObjectOwnerOrdinal;
        /// <summary>
        /// These ordinals are only valid after SetColumnOrdinals runs for the current result set.
        /// Until then they are 0.
        /// </summary>
        protected int m_ObjectNameOrdinal;
        protected int m_NameOrdinal;
        protected int m_KeyColumnOrdinal;
        protected int m_ReferencedTableOwnerOrdinal;
        protected int m_ReferencedTableNameOrdinal;
        protected int m_ReferencedColumnOrdinal;
        protected int m_ReferencedKeyOrdinal;
        protected int m_OrderOrdinal;
        protected int m_FillFactorOrdinal;
        protected int m_CheckedOrdinal;
        protected int m_ClusteredOrdinal;
        protected int m_ExcludeReplicationOrdinal;
        protected int m_IsUpdateCascadeOrdinal;
        protected int m_IsDeleteCascadeOrdinal;
        protected int m_IDOrdinal;
    }
}
