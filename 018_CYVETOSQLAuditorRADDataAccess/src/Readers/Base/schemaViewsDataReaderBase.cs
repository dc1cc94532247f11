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
    /// This class is a strongly typed DataReader class for the schemaViews view.
    /// Meta description for the schemaViews view: 
    /// 
    /// </summary>
    /// <remarks>
    /// Use this class to loop through the collection of rows inside the schemaViews view.
    /// At the same time, you will have strongly typed access to each column inside the current row.
    /// In case you need the strongly typed values, call the SelectAll method. All properties of this class
    /// relate to columns of the schemaViews view.
    /// </remarks>
    /// <example>
    /// The following example illustrates the use of the Reader object.
    /// <code>
    /// // Use this object to loop through all the records inside
    /// // the schemaViews view.
    /// 
    /// schemaViewsDataReader objSchemaViewsDataReader = new schemaViewsDataReader();
    /// objSchemaViewsDataReader.SelectAll();
    /// while (objSchemaViewsDataReader.Read())
    /// {
    /// // Use the properties to access each column
    /// // within this row...
    /// 
    /// // Example:
    /// if (objSchemaViewsDataReader.Owner == "My Value")
    /// {
    /// //...
    /// }
    /// 
    /// //...
    /// } // while() loop ends here
    /// </code>
    /// <para>Visit http://www.mygeneration.com for more</para>
    /// </example>
    public class schemaViewsDataReaderBase : StronglyTypedDataReader 
	{	
		/// <summary>Constructor.</summary>
        public schemaViewsDataReaderBase()
        {
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
            base.Connection = objFactory.CreateConnection();
        }

		#region Data Reader Property Wrappers
        /// <summary>
        /// This is the Owner database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string Owner  
        {
            get 
            {
                try 
                {
                    // A DBNull value fails the cast and is rethrown as StrongTypingException;
                    // string columns never come back as null here.
                    return (string)DataRecord[this.m_OwnerOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the Name database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string Name  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_NameOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the CreateDate database column wrapper property.
        /// Type: DBTYPE_FILETIME
        /// </summary>
        public DateTime CreateDate  
        {
            get 
            {
                try 
                {
                    // CreateDate is unboxed straight to DateTime, so the provider must return a
                    // DateTime for this column; a DBNull value or any other type ends in
                    // StrongTypingException.
                    return (DateTime)DataRecord[this.m_CreateDateOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the SQLScript database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string SQLScript  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_SQLScriptOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the Verified database column wrapper property.
        /// Type: BOOLEAN
        /// </summary>
        public bool Verified  
        {
            get 
            {
                // Verified is cast directly with no catch and has no IsVerifiedNull, so a DBNull
                // value surfaces as InvalidCastException.
                return (bool)DataRecord[this.m_VerifiedOrdinal];
            }
        }
        /// <summary>
        /// This is the ViewProblem database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string ViewProblem  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_ViewProblemOrdinal];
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
        	// Ordinals are resolved by column name once per opened result; renaming a column in
        	// the view makes GetOrdinal throw here.
        	m_OwnerOrdinal = DataReader.GetOrdinal("Owner");
        	m_NameOrdinal = DataReader.GetOrdinal("Name");
        	m_CreateDateOrdinal = DataReader.GetOrdinal("CreateDate");
        	m_SQLScriptOrdinal = DataReader.GetOrdinal("SQLScript");
        	m_VerifiedOrdinal = DataReader.GetOrdinal("Verified");
        	m_ViewProblemOrdinal = DataReader.GetOrdinal("ViewProblem");
		}

		/// <summary>
		/// Selects the records from the schemaViews 
		/// into the reader given the Data Base Manager
		/// </summary>
		/// <returns>A Boolean indicating success or failure</returns>
        public bool SelectAll()
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaViews_SelectAll";
			return OpenReader();
		}

		/// <summary>
        /// Selects records from the schemaViews table based upon the params in the query object.
		/// Use this method only where necessary, such as complex queries.
		/// </summary>
		/// <param name="queryDefinition">A query object that contains where clauses, joins, sorts and subqueries.</param>
		/// <returns>A valid Boolean if successful</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName is given the default source name, and this default stays on the
			// Query object afterwards.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewschemaViews";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();	
		}

		
		/// <summary>
		/// Selects the records by the primary key(s)
		/// </summary>
        public bool SelectByOwnerAndName(string Owner,string Name)
		{       
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_schemaViews_SelectByOwnerAndName";
			// Owner and Name are declared as VarWChar with size 255, so longer values may be cut
			// to that length or rejected by the provider; the order matches the procedure's @Owner
			// and @Name parameters.
			CommandSelect.Parameters.Add((IDataParameter)objFactory.CreateCommandParameter("@Owner", OleDbType.VarWChar, 255, Owner));
			CommandSelect.Parameters.Add((IDataParameter)objFactory.CreateCommandParameter("@Name", OleDbType.VarWChar, 255, Name));
			return OpenReader();
		}
		
		#region Columns Nullable Property Wrappers
        /// <summary>
        /// Owner property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsOwnerNull()
        {
            return DataRecord.IsDBNull(this.m_OwnerOrdinal) ;
        }
        /// <summary>
        /// Name property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsNameNull()
        {
            return DataRecord.IsDBNull(this.m_NameOrdinal) ;
        }
        /// <summary>
        /// CreateDate property. Returns a bool indiciating if the value is null.
        /// Type: DBTYPE_FILETIME
        /// </summary>
        public bool IsCreateDateNull()
        {
            return DataRecord.IsDBNull(this.m_CreateDateOrdinal) ;
        }
        /// <summary>
        /// SQLScript property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsSQLScriptNull()
        {
            return DataRecord.IsDBNull(this.m_SQLScriptOrdinal) ;
        }
        /// <summary>
        /// ViewProblem property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsViewProblemNull()
        {
            return DataRecord.IsDBNull(this.m_ViewProblemOrdinal) ;
        }
		#endregion

		#region Private Column Ordinals
        protected int m_OwnerOrdinal = 0; 
        protected int m_NameOrdinal = 0; 
        protected int m_CreateDateOrdinal = 0; 
        protected int m_SQLScriptOrdinal = 0; 
        protected int m_VerifiedOrdinal = 0; 
        protected int m_ViewProblemOrdinal = 0; 
		#endregion
	} //End schemaViewsDataReaderBase 
} //End namespace
