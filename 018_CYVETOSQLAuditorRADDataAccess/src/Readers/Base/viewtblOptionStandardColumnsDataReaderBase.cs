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
    /// This class is a strongly typed DataReader class for the viewtblOptionStandardColumns view.
    /// Meta description for the viewtblOptionStandardColumns view: 
    /// 
    /// </summary>
    /// <remarks>
    /// Use this class to loop through the collection of rows inside the viewtblOptionStandardColumns view.
    /// At the same time, you will have strongly typed access to each column inside the current row.
    /// In case you need the strongly typed values, call the SelectAll method. All properties of this class
    /// relate to columns of the viewtblOptionStandardColumns view.
    /// </remarks>
    /// <example>
    /// The following example illustrates the use of the Reader object.
    /// <code>
    /// // Use this object to loop through all the records inside
    /// // the viewtblOptionStandardColumns view.
    /// 
    /// viewtblOptionStandardColumnsDataReader objViewtblOptionStandardColumnsDataReader = new viewtblOptionStandardColumnsDataReader();
    /// objViewtblOptionStandardColumnsDataReader.SelectAll();
    /// while (objViewtblOptionStandardColumnsDataReader.Read())
    /// {
    /// // Use the properties to access each column
    /// // within this row...
    /// 
    /// // Example:
    /// if (objViewtblOptionStandardColumnsDataReader.ColumnID == "My Value")
    /// {
    /// //...
    /// }
    /// 
    /// //...
    /// } // while() loop ends here
    /// </code>
    /// <para>Visit http://www.mygeneration.com for more</para>
    /// </example>
    public class viewtblOptionStandardColumnsDataReaderBase : StronglyTypedDataReader 
	{	
		/// <summary>Constructor.</summary>
        public viewtblOptionStandardColumnsDataReaderBase()
        {
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
            base.Connection = objFactory.CreateConnection();
        }

		#region Data Reader Property Wrappers
        /// <summary>
        /// This is the ColumnID database column wrapper property.
        /// Type: INTEGER
        /// </summary>
        public int ColumnID  
        {
            get 
            {
                // ColumnID has no catch and no IsColumnIDNull, so a DBNull value surfaces as a
                // plain InvalidCastException.
                return (int)DataRecord[this.m_ColumnIDOrdinal];
            }
        }
        /// <summary>
        /// This is the ColumnName database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string ColumnName  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_ColumnNameOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the Datatype database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string Datatype  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_DatatypeOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the DefaultValue database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string DefaultValue  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_DefaultValueOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the AllowNulls database column wrapper property.
        /// Type: BOOLEAN
        /// </summary>
        public bool AllowNulls  
        {
            get 
            {
                // AllowNulls is cast directly with no wrapper; a DBNull value throws
                // InvalidCastException rather than StrongTypingException, and no null check exists
                // for it.
                return (bool)DataRecord[this.m_AllowNullsOrdinal];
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
        /// <summary>
        /// This is the WithCheck database column wrapper property.
        /// Type: BOOLEAN
        /// </summary>
        public bool WithCheck  
        {
            get 
            {
                // WithCheck behaves like AllowNulls: a direct bool cast with no null check, so the
                // column must never hold DBNull.
                return (bool)DataRecord[this.m_WithCheckOrdinal];
            }
        }
        /// <summary>
        /// This is the DataLength database column wrapper property.
        /// Type: INTEGER
        /// </summary>
        public int DataLength  
        {
            get 
            {
                try 
                {
                    // A DBNull length fails the int cast and becomes StrongTypingException;
                    // IsDataLengthNull tells callers whether a length is present.
                    return (int)DataRecord[this.m_DataLengthOrdinal];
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
        	// All eight ordinals are resolved by name when the reader opens; if any one column is
        	// missing, opening fails before any row is read.
        	m_ColumnIDOrdinal = DataReader.GetOrdinal("ColumnID");
        	m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
        	m_DatatypeOrdinal = DataReader.GetOrdinal("Datatype");
        	m_DefaultValueOrdinal = DataReader.GetOrdinal("DefaultValue");
        	m_AllowNullsOrdinal = DataReader.GetOrdinal("AllowNulls");
        	m_DescriptionOrdinal = DataReader.GetOrdinal("Description");
        	m_WithCheckOrdinal = DataReader.GetOrdinal("WithCheck");
        	m_DataLengthOrdinal = DataReader.GetOrdinal("DataLength");
		}

		/// <summary>
		/// Selects the records from the viewtblOptionStandardColumns 
		/// into the reader given the Data Base Manager
		/// </summary>
		/// <returns>A Boolean indicating success or failure</returns>
        public bool SelectAll()
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewtblOptionStandardColumns_SelectAll";
			return OpenReader();
		}

		/// <summary>
        /// Selects records from the viewtblOptionStandardColumns table based upon the params in the query object.
		/// Use this method only where necessary, such as complex queries.
		/// </summary>
		/// <param name="queryDefinition">A query object that contains where clauses, joins, sorts and subqueries.</param>
		/// <returns>A valid Boolean if successful</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// A blank TableName falls back to the default source name, and that name is written
			// back into the Query object.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewviewtblOptionStandardColumns";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();	
		}

		
		/// <summary>
		/// Selects the records by the primary key(s)
		/// </summary>
        public bool SelectByColumnID(int ColumnID)
		{       
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_viewtblOptionStandardColumns_SelectByColumnID";
			// @ColumnID must match the stored procedure's parameter name and is sent as an OleDb
			// integer.
			CommandSelect.Parameters.Add((IDataParameter)objFactory.CreateCommandParameter("@ColumnID", OleDbType.Integer, ColumnID));
			return OpenReader();
		}
		
		#region Columns Nullable Property Wrappers
        /// <summary>
        /// ColumnName property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsColumnNameNull()
        {
            return DataRecord.IsDBNull(this.m_ColumnNameOrdinal) ;
        }
        /// <summary>
        /// Datatype property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsDatatypeNull()
        {
            return DataRecord.IsDBNull(this.m_DatatypeOrdinal) ;
        }
        /// <summary>
        /// DefaultValue property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsDefaultValueNull()
        {
            return DataRecord.IsDBNull(this.m_DefaultValueOrdinal) ;
        }
        /// <summary>
        /// Description property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsDescriptionNull()
        {
            return DataRecord.IsDBNull(this.m_DescriptionOrdinal) ;
        }
        /// <summary>
        /// DataLength property. Returns a bool indiciating if the value is null.
        /// Type: INTEGER
        /// </summary>
        public bool IsDataLengthNull()
        {
            return DataRecord.IsDBNull(this.m_DataLengthOrdinal) ;
        }
		#endregion

		#region Private Column Ordinals
        protected int m_ColumnIDOrdinal = 0; 
        protected int m_ColumnNameOrdinal = 0; 
        protected int m_DatatypeOrdinal = 0; 
        protected int m_DefaultValueOrdinal = 0; 
        protected int m_AllowNullsOrdinal = 0; 
        protected int m_DescriptionOrdinal = 0; 
        protected int m_WithCheckOrdinal = 0; 
        protected int m_DataLengthOrdinal = 0; 
		#endregion
	} //End viewtblOptionStandardColumnsDataReaderBase 
} //End namespace
