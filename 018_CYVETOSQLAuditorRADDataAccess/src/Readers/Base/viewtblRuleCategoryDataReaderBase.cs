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
    /// This class is a strongly typed DataReader class for the viewtblRuleCategory view.
    /// Meta description for the viewtblRuleCategory view: 
    /// 
    /// </summary>
    /// <remarks>
    /// Use this class to loop through the collection of rows inside the viewtblRuleCategory view.
    /// At the same time, you will have strongly typed access to each column inside the current row.
    /// In case you need the strongly typed values, call the SelectAll method. All properties of this class
    /// relate to columns of the viewtblRuleCategory view.
    /// </remarks>
    /// <example>
    /// The following example illustrates the use of the Reader object.
    /// <code>
    /// // Use this object to loop through all the records inside
    /// // the viewtblRuleCategory view.
    /// 
    /// viewtblRuleCategoryDataReader objViewtblRuleCategoryDataReader = new viewtblRuleCategoryDataReader();
    /// objViewtblRuleCategoryDataReader.SelectAll();
    /// while (objViewtblRuleCategoryDataReader.Read())
    /// {
    /// // Use the properties to access each column
    /// // within this row...
    /// 
    /// // Example:
    /// if (objViewtblRuleCategoryDataReader.CategoryID == "My Value")
    /// {
    /// //...
    /// }
    /// 
    /// //...
    /// } // while() loop ends here
    /// </code>
    /// <para>Visit http://www.mygeneration.com for more</para>
    /// </example>
    public class viewtblRuleCategoryDataReaderBase : StronglyTypedDataReader 
	{	
		/// <summary>Constructor.</summary>
        public viewtblRuleCategoryDataReaderBase()
        {
            // Each reader opens its own connection through the common factory; the select methods
            // below reuse this connection rather than creating one per query.
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
            base.Connection = objFactory.CreateConnection();
        }

		#region Data Reader Property Wrappers
        /// <summary>
        /// This is the CategoryID database column wrapper property.
        /// Type: INTEGER
        /// </summary>
        public int CategoryID  
        {
            get 
            {
                try 
                {
                    // The direct cast succeeds only when the column holds an int; a DBNull value
                    // fails the cast, and that failure is rethrown as StrongTypingException. Check
                    // IsCategoryIDNull first when the column may be empty.
                    return (int)DataRecord[this.m_CategoryIDOrdinal];
                }
                catch (InvalidCastException e)
                {
                    // Any InvalidCastException lands here, including a column whose stored type is
                    // not int, so the DBNull message is not guaranteed to be the real cause.
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the CategoryName database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string CategoryName  
        {
            get 
            {
                try 
                {
                    // A DBNull value fails the string cast and is reported as
                    // StrongTypingException, never returned as a null string.
                    return (string)DataRecord[this.m_CategoryNameOrdinal];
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
        	// Ordinals are looked up by name once per result set, so the view may reorder its
        	// columns; a renamed or missing column makes GetOrdinal throw when the reader opens.
        	m_CategoryIDOrdinal = DataReader.GetOrdinal("CategoryID");
        	m_CategoryNameOrdinal = DataReader.GetOrdinal("CategoryName");
		}

		/// <summary>
		/// Selects the records from the viewtblRuleCategory 
		/// into the reader given the Data Base Manager
		/// </summary>
		/// <returns>A Boolean indicating success or failure</returns>
        public bool SelectAll()
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			// The command is rebuilt on every call, so a reader can be reused for another select;
			// the previous command and its parameters are replaced, not added to.
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewtblRuleCategory_SelectAll";
			return OpenReader();
		}

		/// <summary>
        /// Selects records from the viewtblRuleCategory table based upon the params in the query object.
		/// Use this method only where necessary, such as complex queries.
		/// </summary>
		/// <param name="queryDefinition">A query object that contains where clauses, joins, sorts and subqueries.</param>
		/// <returns>A valid Boolean if successful</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName is filled with the default source name before the command is
			// built; a name the caller already set is kept. The Query object itself is changed, so
			// reusing it later keeps this name.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewviewtblRuleCategory";
			// BuildCommand writes the SQL text and parameters into the command, which is why the
			// command must exist and be of type Text before this call.
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();	
		}

		
		/// <summary>
		/// Selects the records by the primary key(s)
		/// </summary>
        public bool SelectByCategoryID(int CategoryID)
		{       
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewtblRuleCategory_SelectByCategoryID";
			// The key is passed as an OleDb integer parameter named @CategoryID, which must match
			// the stored procedure's parameter name.
			CommandSelect.Parameters.Add((IDataParameter)objFactory.CreateCommandParameter("@CategoryID", OleDbType.Integer, CategoryID));
			return OpenReader();
		}
		
		#region Columns Nullable Property Wrappers
        /// <summary>
        /// CategoryID property. Returns a bool indiciating if the value is null.
        /// Type: INTEGER
        /// </summary>
        public bool IsCategoryIDNull()
        {
            return DataRecord.IsDBNull(this.m_CategoryIDOrdinal) ;
        }
        /// <summary>
        /// CategoryName property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsCategoryNameNull()
        {
            return DataRecord.IsDBNull(this.m_CategoryNameOrdinal) ;
        }
		#endregion

		#region Private Column Ordinals
        /// <summary>
        /// Zero is only a placeholder until SetColumnOrdinals runs; reading a property before a
        /// select has opened the reader would use column 0.
        /// </summary>
        protected int m_CategoryIDOrdinal = 0; 
        protected int m_CategoryNameOrdinal = 0; 
		#endregion
	} //End viewtblRuleCategoryDataReaderBase 
} //End namespace
