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
    /// This class is a strongly typed DataReader class for the qryValidateRuleName view.
    /// Meta description for the qryValidateRuleName view: 
    /// 
    /// </summary>
    /// <remarks>
    /// Use this class to loop through the collection of rows inside the qryValidateRuleName view.
    /// At the same time, you will have strongly typed access to each column inside the current row.
    /// In case you need the strongly typed values, call the SelectAll method. All properties of this class
    /// relate to columns of the qryValidateRuleName view.
    /// </remarks>
    /// <example>
    /// The following example illustrates the use of the Reader object.
    /// <code>
    /// // Use this object to loop through all the records inside
    /// // the qryValidateRuleName view.
    /// 
    /// qryValidateRuleNameDataReader objQryValidateRuleNameDataReader = new qryValidateRuleNameDataReader();
    /// objQryValidateRuleNameDataReader.SelectAll();
    /// while (objQryValidateRuleNameDataReader.Read())
    /// {
    /// // Use the properties to access each column
    /// // within this row...
    /// 
    /// // Example:
    /// if (objQryValidateRuleNameDataReader.Name == "My Value")
    /// {
    /// //...
    /// }
    /// 
    /// //...
    /// } // while() loop ends here
    /// </code>
    /// <para>Visit http://www.mygeneration.com for more</para>
    /// </example>
    public class qryValidateRuleNameDataReaderBase : StronglyTypedDataReader 
	{	
		/// <summary>Constructor.</summary>
        public qryValidateRuleNameDataReaderBase()
        {
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
            base.Connection = objFactory.CreateConnection();
        }

		#region Data Reader Property Wrappers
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
                    // A DBNull value fails the string cast and is reported as
                    // StrongTypingException; call IsNameNull first when Name may be missing.
                    return (string)DataRecord[this.m_NameOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the Summary database column wrapper property.
        /// Type: VARWCHAR
        /// </summary>
        public string Summary  
        {
            get 
            {
                try 
                {
                    return (string)DataRecord[this.m_SummaryOrdinal];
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
        	// Both ordinals are looked up by name when the reader opens; a missing column makes
        	// GetOrdinal throw before the first row.
        	m_NameOrdinal = DataReader.GetOrdinal("Name");
        	m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
		}

		/// <summary>
		/// Selects the records from the qryValidateRuleName 
		/// into the reader given the Data Base Manager
		/// </summary>
		/// <returns>A Boolean indicating success or failure</returns>
        public bool SelectAll()
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryValidateRuleName_SelectAll";
			// This reader has no key-based select, only SelectAll and SelectByQuery.
			return OpenReader();
		}

		/// <summary>
        /// Selects records from the qryValidateRuleName table based upon the params in the query object.
		/// Use this method only where necessary, such as complex queries.
		/// </summary>
		/// <param name="queryDefinition">A query object that contains where clauses, joins, sorts and subqueries.</param>
		/// <returns>A valid Boolean if successful</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName falls back to the default source name, which is written into the
			// caller's Query object.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewqryValidateRuleName";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();	
		}
		

		#region Columns Nullable Property Wrappers
        /// <summary>
        /// Name property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsNameNull()
        {
            return DataRecord.IsDBNull(this.m_NameOrdinal) ;
        }
        /// <summary>
        /// Summary property. Returns a bool indiciating if the value is null.
        /// Type: VARWCHAR
        /// </summary>
        public bool IsSummaryNull()
        {
            return DataRecord.IsDBNull(this.m_SummaryOrdinal) ;
        }
		#endregion

		#region Private Column Ordinals
        protected int m_NameOrdinal = 0; 
        protected int m_SummaryOrdinal = 0; 
		#endregion
	} //End qryValidateRuleNameDataReaderBase 
} //End namespace
