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
    /// DataReader class for viewschemaIndexesDataReader methods and properties
    /// object that represents the vw_schemaIndexes view.
    /// </summary>
    public class viewschemaIndexesDataReaderBase : StronglyTypedDataReader
    {
        /// <summary>
        ///  Constructor that will create a DatabaseAccessObjectFactory and
        /// Connection object.
        /// </summary>
        public viewschemaIndexesDataReaderBase() : base()
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // The constructor creates the Connection once, and every Select method builds its
            // command on that same Connection.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create a Connection object.
            Connection = databaseAccessObjectFactory.CreateConnection();
        }

        /// <summary>
        /// Method to return the ObjectType field.
        /// </summary>
        public String ObjectType
        {
            // This pattern repeats for every String and Int32 getter: casting a DBNull value
            // throws InvalidCastException, which is rethrown as StrongTypingException. Callers
            // should test the matching Is...Null method before reading.
            get
            {
                try
                {
                    // The value is read by the ordinal cached in SetColumnOrdinals, so it is only
                    // meaningful once that has run against the current result set.
                    return ((String)(DataRecord[m_ObjectTypeOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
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
        /// Method to return the ColumnName field.
        /// </summary>
        public String ColumnName
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_ColumnNameOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the Size field.
        /// </summary>
        public System.Int32 Size
        {
            // An unboxing cast only succeeds when the stored value is exactly a boxed Int32. Any
            // other numeric type also raises InvalidCastException and is reported with the DBNull
            // message.
            get
            {
                try
                {
                    return ((System.Int32)(DataRecord[m_SizeOrdinal]));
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
        /// Method to return the IsOnComputed field.
        /// </summary>
        public System.Boolean IsOnComputed
        {
            // The Boolean getters have no try block and no Is...Null method, so a DBNull value
            // here surfaces as a plain InvalidCastException.
            get
            {
                return ((System.Boolean)(DataRecord[m_IsOnComputedOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the NoRecompute field.
        /// </summary>
        public System.Boolean NoRecompute
        {
            get
            {
                return ((System.Boolean)(DataRecord[m_NoRecomputeOrdinal]));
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
        /// Method to return the PrimaryKey field.
        /// </summary>
        public System.Boolean PrimaryKey
        {
            get
            {
                return ((System.Boolean)(DataRecord[m_PrimaryKeyOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the UniqueIndex field.
        /// </summary>
        public System.Boolean UniqueIndex
        {
            get
            {
                return ((System.Boolean)(DataRecord[m_UniqueIndexOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the UniqueConstraint field.
        /// </summary>
        public System.Boolean UniqueConstraint
        {
            get
            {
                return ((System.Boolean)(DataRecord[m_UniqueConstraintOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the Pad field.
        /// </summary>
        public System.Boolean Pad
        {
            get
            {
                return ((System.Boolean)(DataRecord[m_PadOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the Ignoredup field.
        /// </summary>
        public System.Boolean Ignoredup
        {
            get
            {
                return ((System.Boolean)(DataRecord[m_IgnoredupOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the Order field.
        /// </summary>
        public System.Boolean Order
        {
            // Order is read as Boolean in this reader, while the keys reader reads its Order
            // column as Int32.
            get
            {
                return ((System.Boolean)(DataRecord[m_OrderOrdinal]));
            }
        }

        /// <summary>
        /// Method to return the ColumnOrder field.
        /// </summary>
        public System.Int32 ColumnOrder
        {
            get
            {
                try
                {
                    return ((System.Int32)(DataRecord[m_ColumnOrderOrdinal]));
                }
                catch (System.InvalidCastException exception)
                {
                    throw new System.Data.StrongTypingException("Cannot get value because it is DBNull.",
                                                                exception);
                }
            }
        }

        /// <summary>
        /// Method to return the FileGroup field.
        /// </summary>
        public String FileGroup
        {
            get
            {
                try
                {
                    return ((String)(DataRecord[m_FileGroupOrdinal]));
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
            // GetOrdinal throws IndexOutOfRangeException if the result set lacks any of these
            // names. A renamed or dropped column fails here rather than in a getter.
            m_ObjectTypeOrdinal = DataReader.GetOrdinal("ObjectType");
            m_ObjectOwnerOrdinal = DataReader.GetOrdinal("ObjectOwner");
            m_ObjectNameOrdinal = DataReader.GetOrdinal("ObjectName");
            m_NameOrdinal = DataReader.GetOrdinal("Name");
            m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
            m_SizeOrdinal = DataReader.GetOrdinal("Size");
            m_FillFactorOrdinal = DataReader.GetOrdinal("FillFactor");
            m_IsOnComputedOrdinal = DataReader.GetOrdinal("IsOnComputed");
            m_NoRecomputeOrdinal = DataReader.GetOrdinal("NoRecompute");
            m_ClusteredOrdinal = DataReader.GetOrdinal("Clustered");
            m_PrimaryKeyOrdinal = DataReader.GetOrdinal("PrimaryKey");
            m_UniqueIndexOrdinal = DataReader.GetOrdinal("UniqueIndex");
            m_UniqueConstraintOrdinal = DataReader.GetOrdinal("UniqueConstraint");
            m_PadOrdinal = DataReader.GetOrdinal("Pad");
            m_IgnoredupOrdinal = DataReader.GetOrdinal("Ignoredup");
            // The lookup name "Order" matches the property name, not the backing field name.
            m_OrderOrdinal = DataReader.GetOrdinal("Order");
            m_ColumnOrderOrdinal = DataReader.GetOrdinal("ColumnOrder");
            m_FileGroupOrdinal = DataReader.GetOrdinal("FileGroup");
            m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
        }

        /// <summary>
        /// Method to execute and open viewschemaIndexesDataReader with all records.
        /// </summary>
        public Boolean SelectAll()
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // A fresh factory is created on each call, but the command still binds to the
            // Connection made in the constructor.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create SELECT Command for this method.
            CommandSelect = databaseAccessObjectFactory.CreateCommand(Connection,
                                                                      CommandType.StoredProcedure);

            // Set the select CommandText.
            CommandSelect.CommandText = "gp_viewschemaIndexes_SelectAll";

            // Execute and open the DataReader.
            return (OpenReader());
        }

        /// <summary>
        /// Method to execute and open viewschemaIndexesDataReader with a dynamic query.
        /// </summary>
        public Boolean SelectByQuery(Query queryDefinition)
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // queryDefinition must not be null, and neither may its TableName, because .Length is
            // read with no null check.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create SELECT Command for this method.
            CommandSelect = databaseAccessObjectFactory.CreateCommand(Connection,
                                                                      CommandType.Text);

            //  Build the query text from the query definition.
            if (queryDefinition.TableName.Length == 0)
            {
                 queryDefinition.TableName = "viewviewschemaIndexes";
            }

            // BuildCommand writes the SQL text into CommandSelect, which was created with
            // CommandType.Text.
            queryDefinition.BuildCommand(CommandSelect);

            // Execute and open the DataReader.
            return (OpenReader());
        }

        /// <summary>
        /// Method to execute and open viewschemaIndexesDataReader by primary key.
        /// </summary>
        public Boolean SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName(System.String ObjectType, System.String ObjectOwner, System.String ObjectName, System.String Name, System.String ColumnName)
        {
            // Call CreateDataObjectFactory to create a DatabaseAccessObjectFactory.
            DatabaseAccessObjectFactory databaseAccessObjectFactory;
            // All five key parts are passed to the procedure. There is no overload for a partial
            // key.
            databaseAccessObjectFactory = CommonFactory.CreateDataObjectFactory();

            // Create SELECT Command for this method.
            CommandSelect = databaseAccessObjectFactory.CreateCommand(Connection,
                                                                      CommandType.StoredProcedure);

            // Set the select CommandText.
            CommandSelect.CommandText = "gp_viewschemaIndexes_SelectByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName";

            // Add parameters.
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@ObjectType", OleDbType.VarWChar, 255, ObjectType));
            // OLE DB binds parameters by position, not by name, so these Add calls must stay in
            // the procedure's declared parameter order.
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@ObjectOwner", OleDbType.VarWChar, 255, ObjectOwner));
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@ObjectName", OleDbType.VarWChar, 255, ObjectName));
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
            // Each string parameter is declared as VarWChar with size 255.
            CommandSelect.Parameters.Add(databaseAccessObjectFactory.CreateCommandParameter("@ColumnName", OleDbType.VarWChar, 255, ColumnName));

            // Execute and open the DataReader.
            return (OpenReader());
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsObjectTypeNull() 
        {
            // The Is...Null methods exist only for the String and Int32 columns. The Boolean
            // columns have none.
            return ( DataRecord.IsDBNull(m_ObjectTypeOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsObjectOwnerNull() 
        {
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
        public Boolean IsColumnNameNull() 
        {
            return ( DataRecord.IsDBNull(m_ColumnNameOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsSizeNull() 
        {
            return ( DataRecord.IsDBNull(m_SizeOrdinal));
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
        public Boolean IsColumnOrderNull() 
        {
            return ( DataRecord.IsDBNull(m_ColumnOrderOrdinal));
        }

        /// <summary>
        /// Method to check for null field value.
        /// </summary>
        public Boolean IsFileGroupNull() 
        {
            return ( DataRecord.IsDBNull(m_FileGroupOrdinal));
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
        protected int m_ObjectTypeOrdinal;
        /// <summary>
        /// These ordinals are positions in the open result set. They are set only by
        /// SetColumnOrdinals and default to 0 before it runs.
        /// </summary>
        protected int m_ObjectOwnerOrdinal;
        protected int m_ObjectNameOrdinal;
        protected int m_NameOrdinal;
        protected int m_ColumnNameOrdinal;
        protected int m_SizeOrdinal;
        protected int m_FillFactorOrdinal;
        protected int m_IsOnComputedOrdinal;
        protected int m_NoRecomputeOrdinal;
        protected int m_ClusteredOrdinal;
        protected int m_PrimaryKeyOrdinal;
        protected int m_UniqueIndexOrdinal;
        protected int m_UniqueConstraintOrdinal;
        protected int m_PadOrdinal;
        protected int m_IgnoredupOrdinal;
        protected int m_OrderOrdinal;
        protected int m_ColumnOrderOrdinal;
        protected int m_FileGroupOrdinal;
        protected int m_SQLScriptOrdinal;
    }
}
