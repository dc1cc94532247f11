using System;
using System.Data;
using System.Data.OleDb;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
    /// <summary>
    /// This class is a strongly typed DataReader class for the viewtblOptionStandardDescriptions view.
    /// Meta description for the viewtblOptionStandardDescriptions view: 
    /// 
    /// </summary>
    /// <remarks>
    /// Use this class to loop through the collection of rows inside the viewtblOptionStandardDescriptions view.
    /// At the same time, you will have strongly typed access to each column inside the current row.
    /// In case you need the strongly typed values, call the SelectAll method. All properties of this class
    /// relate to columns of the viewtblOptionStandardDescriptions view.
    /// </remarks>
    /// <example>
    /// The following example illustrates the use of the Reader object.
    /// <code>
    /// // Use this object to loop through all the records inside
    /// // the viewtblOptionStandardDescriptions view.
    /// 
    /// viewtblOptionStandardDescriptionsDataReader objViewtblOptionStandardDescriptionsDataReader = new viewtblOptionStandardDescriptionsDataReader();
    /// objViewtblOptionStandardDescriptionsDataReader.SelectAll();
    /// while (objViewtblOptionStandardDescriptionsDataReader.Read())
    /// {
    /// // Use the properties to access each column
    /// // within this row...
    /// 
    /// // Example:
    /// if (objViewtblOptionStandardDescriptionsDataReader.ID == "My Value")
    /// {
    /// //...
    /// }
    /// 
    /// //...
    /// } // while() loop ends here
    /// </code>
    /// <para>Visit http://www.mygeneration.com for more</para>
    /// </example>
    public class viewtblOptionStandardDescriptionsDataReaderBase : StronglyTypedDataReader 
	{	
		/// <summary>Constructor.</summary>
        public viewtblOptionStandardDescriptionsDataReaderBase()
        {
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
            base.Connection = objFactory.CreateConnection();
        }

		#region Data Reader Property Wrappers
        /// <summary>
        /// This is the ID database column wrapper property.
        /// Type: INTEGER
        /// </summary>
        public int ID  
        {
            get 
            {
                // ID has no catch block, so a DBNull value escapes as a plain InvalidCastException
                // instead of StrongTypingException, and there is no IsIDNull check for it.
                return (int)DataRecord[this.m_IDOrdinal];
            }
        }
        /// <summary>
        /// This is the StandardName database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string StandardName  
        {
            get 
            {
                try 
                {
                    // A DBNull value fails the string cast and is rethrown as
                    // StrongTypingException; test IsStandardNameNull first when the value is
                    // optional.
                    return (string)DataRecord[this.m_StandardNameOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the Description database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string Description  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_DescriptionOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
		#endregion

		/// <summary>Sets the ordinals for the columns given the reader </summary>
        protected override void SetColumnOrdinals()
		{
        	// Ordinals are resolved by column name when the reader opens; a view that no longer
        	// returns one of these names makes GetOrdinal throw.
        	m_IDOrdinal = DataReader.GetOrdinal("ID");
        	m_StandardNameOrdinal = DataReader.GetOrdinal("StandardName");
        	m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
		}

		/// <summary>
		/// Selects the records from the viewtblOptionStandardDescriptions 
		/// into the reader given the Data Base Manager
		/// </summary>
		/// <returns>A Boolean indicating success or failure</returns>
        public bool SelectAll()
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewtblOptionStandardDescriptions_SelectAll";
			return OpenReader();
		}

		/// <summary>
        /// Selects records from the viewtblOptionStandardDescriptions table based upon the params in the query object.
		/// Use this method only where necessary, such as complex queries.
		/// </summary>
		/// <param name="queryDefinition">A query object that contains where clauses, joins, sorts and subqueries.</param>
		/// <returns>A valid Boolean if successful</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName is replaced with the default source name; this changes the
			// caller's Query object.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewviewtblOptionStandardDescriptions";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();	
		}

		
		/// <summary>
		/// Selects the records by the primary key(s)
		/// </summary>
        public bool SelectByID(int ID)
		{       
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewtblOptionStandardDescriptions_SelectByID";
			// @ID must match the stored procedure's parameter name and is sent as an OleDb
			// integer.
			CommandSelect.Parameters.Add((IDataParameter)objFactory.CreateCommandParameter("@ID", OleDbType.Integer, ID));
			return OpenReader();
		}
		
		#region Columns Nullable Property Wrappers
        /// <summary>
        /// StandardName property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsStandardNameNull()
        {
            return DataRecord.IsDBNull(this.m_StandardNameOrdinal) ;
        }
        /// <summary>
        /// Description property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsDescriptionNull()
        {
            return DataRecord.IsDBNull(this.m_DescriptionOrdinal) ;
        }
		#endregion

		#region Private Column Ordinals
        protected int m_IDOrdinal = 0; 
        protected int m_StandardNameOrdinal = 0; 
        protected int m_DescriptionOrdinal = 0; 
		#endregion
	} //End viewtblOptionStandardDescriptionsDataReaderBase 
} //End namespace
