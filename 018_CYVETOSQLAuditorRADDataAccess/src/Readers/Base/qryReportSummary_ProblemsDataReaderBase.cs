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
    /// This class is a strongly typed DataReader class for the qryReportSummary_Problems view.
    /// Meta description for the qryReportSummary_Problems view: 
    /// 
    /// </summary>
    /// <remarks>
    /// Use this class to loop through the collection of rows inside the qryReportSummary_Problems view.
    /// At the same time, you will have strongly typed access to each column inside the current row.
    /// In case you need the strongly typed values, call the SelectAll method. All properties of this class
    /// relate to columns of the qryReportSummary_Problems view.
    /// </remarks>
    /// <example>
    /// The following example illustrates the use of the Reader object.
    /// <code>
    /// // Use this object to loop through all the records inside
    /// // the qryReportSummary_Problems view.
    /// 
    /// qryReportSummary_ProblemsDataReader objQryReportSummary_ProblemsDataReader = new qryReportSummary_ProblemsDataReader();
    /// objQryReportSummary_ProblemsDataReader.SelectAll();
    /// while (objQryReportSummary_ProblemsDataReader.Read())
    /// {
    /// // Use the properties to access each column
    /// // within this row...
    /// 
    /// // Example:
    /// if (objQryReportSummary_ProblemsDataReader.RuleID == "My Value")
    /// {
    /// //...
    /// }
    /// 
    /// //...
    /// } // while() loop ends here
    /// </code>
    /// <para>Visit http://www.mygeneration.com for more</para>
    /// </example>
    public class qryReportSummary_ProblemsDataReaderBase : StronglyTypedDataReader 
	{	
		/// <summary>Constructor.</summary>
        public qryReportSummary_ProblemsDataReaderBase()
        {
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
            base.Connection = objFactory.CreateConnection();
        }

		#region Data Reader Property Wrappers
        /// <summary>
        /// This is the RuleID database column wrapper property.
        /// Type: WSTR
        /// </summary>
        public string RuleID  
        {
            get 
            {
                try 
                {
                    // RuleID is read as a string (WSTR), not a number, so comparisons against it
                    // are string comparisons.
                    return (string)DataRecord[this.m_RuleIDOrdinal];
                }
                catch (InvalidCastException e)
                {
                    throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                }
            }
        }
        /// <summary>
        /// This is the Problems database column wrapper property.
        /// Type: INTEGER
        /// </summary>
        public int Problems  
        {
            get 
            {
                try 
                {
                    // The cast requires the provider to return Problems as an int; a DBNull value,
                    // or a count returned as another numeric type, ends in StrongTypingException.
                    return (int)DataRecord[this.m_ProblemsOrdinal];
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
        	// Both ordinals are resolved by name when the reader opens, so the column order of the
        	// source does not matter.
        	m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
        	m_ProblemsOrdinal = DataReader.GetOrdinal("Problems");
		}

		/// <summary>
		/// Selects the records from the qryReportSummary_Problems 
		/// into the reader given the Data Base Manager
		/// </summary>
		/// <returns>A Boolean indicating success or failure</returns>
        public bool SelectAll()
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryReportSummary_Problems_SelectAll";
			return OpenReader();
		}

		/// <summary>
        /// Selects records from the qryReportSummary_Problems table based upon the params in the query object.
		/// Use this method only where necessary, such as complex queries.
		/// </summary>
		/// <param name="queryDefinition">A query object that contains where clauses, joins, sorts and subqueries.</param>
		/// <returns>A valid Boolean if successful</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
            DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			// An empty TableName is replaced with the default source name; the change stays on the
			// caller's Query object.
			if (queryDefinition.TableName.Length == 0) queryDefinition.TableName = "viewqryReportSummary_Problems";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();	
		}
		

		#region Columns Nullable Property Wrappers
        /// <summary>
        /// RuleID property. Returns a bool indiciating if the value is null.
        /// Type: WSTR
        /// </summary>
        public bool IsRuleIDNull()
        {
            return DataRecord.IsDBNull(this.m_RuleIDOrdinal) ;
        }
        /// <summary>
        /// Problems property. Returns a bool indiciating if the value is null.
        /// Type: INTEGER
        /// </summary>
        public bool IsProblemsNull()
        {
            return DataRecord.IsDBNull(this.m_ProblemsOrdinal) ;
        }
		#endregion

		#region Private Column Ordinals
        protected int m_RuleIDOrdinal = 0; 
        protected int m_ProblemsOrdinal = 0; 
		#endregion
	} //End qryReportSummary_ProblemsDataReaderBase 
} //End namespace
