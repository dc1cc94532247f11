using System;
using System.Data;
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base
{
	/// <summary>
	/// Typed reader over the rows that report columns holding empty strings instead of nulls. Each
	/// property reads the current record, so a select method must have returned true before any
	/// property is read.
	/// </summary>
	public class qryScriptRuleDataHasEmptyStringInsteadOfNullDataReaderBase : StronglyTypedDataReader
	{
		/// <summary>
		/// Ordinals are filled by SetColumnOrdinals once a reader is open. Until then every field
		/// is zero and would point at the first column.
		/// </summary>
		protected int m_ReportItemIDOrdinal;
		protected int m_TableNameOrdinal;
		protected int m_ColumnNameOrdinal;
		protected int m_SummaryOrdinal;
		protected int m_RuleIDOrdinal;

		public qryScriptRuleDataHasEmptyStringInsteadOfNullDataReaderBase() : base()
		{
			// Each reader owns its own connection from the common factory, so two readers never
			// share one open result set.
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			this.Connection = objFactory.CreateConnection();
		}

		#region Read only properties
		/// <summary>
		///   gets the ReportItemID value 
		/// </summary>
		/// <value>The ReportItemID value in the Data Reader</value>
		public Int32 ReportItemID
		{
			// ReportItemID has no DBNull guard, so a null here surfaces as a plain
			// InvalidCastException rather than StrongTypingException.
			get { return (Int32)DataRecord[m_ReportItemIDOrdinal]; }
		}
		/// <summary>
		///   gets the TableName value 
		/// </summary>
		/// <value>The TableName value in the Data Reader</value>
		public String TableName
		{
			get 
			{ 
				// A DBNull value fails the string cast, and that failure is rethrown as
				// StrongTypingException. Call IsTableNameNull first when nulls are possible.
				try {return (String)DataRecord[m_TableNameOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the ColumnName value 
		/// </summary>
		/// <value>The ColumnName value in the Data Reader</value>
		public String ColumnName
		{
			get 
			{ 
				try {return (String)DataRecord[m_ColumnNameOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the Summary value 
		/// </summary>
		/// <value>The Summary value in the Data Reader</value>
		public String Summary
		{
			get 
			{ 
				try {return (String)DataRecord[m_SummaryOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		/// <summary>
		///   gets the RuleID value 
		/// </summary>
		/// <value>The RuleID value in the Data Reader</value>
		public String RuleID
		{
			get 
			{ 
				try {return (String)DataRecord[m_RuleIDOrdinal]; }
				catch (InvalidCastException e) { throw new StrongTypingException("Cannot get value because it is DBNull.", e); }
			}
		}
		#endregion

		#region Protected Methods
		/// <summary>
		/// The column names must match the result set exactly. A renamed or missing column makes
		/// GetOrdinal throw when the reader opens, not when the property is read.
		/// </summary>
		protected override void SetColumnOrdinals()
		{
			m_ReportItemIDOrdinal = DataReader.GetOrdinal("ReportItemID");
			m_TableNameOrdinal = DataReader.GetOrdinal("TableName");
			m_ColumnNameOrdinal = DataReader.GetOrdinal("ColumnName");
			m_SummaryOrdinal = DataReader.GetOrdinal("Summary");
			m_RuleIDOrdinal = DataReader.GetOrdinal("RuleID");
		}
		#endregion

		#region Custom Reader Methods
		/// <summary>
		/// This method will select all the records using the select all stored procedure and return a datareader with all the results.
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectAll()
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			// The stored procedure name is fixed, so renaming the procedure in the database breaks
			// this call.
			CommandSelect.CommandText = "gp_qryScriptRuleDataHasEmptyStringInsteadOfNull_SelectAll";
			return OpenReader();
		}

		/// <summary>
		/// Starts building a dynamic query
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectByQuery(Query queryDefinition)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.Text);
			//Sets the table name if it isn't specified in the query
			if (queryDefinition.TableName.Length == 0)
				queryDefinition.TableName = "viewqryScriptRuleDataHasEmptyStringInsteadOfNull";
			queryDefinition.BuildCommand(CommandSelect);
			return OpenReader();
		}
		/// <summary>
		/// This method will select records using the SelectByReportItemID stored procedure
		/// </summary>
		/// <returns>WhetherRecordFound</returns>
		public bool SelectByReportItemID(Int32 ReportItemID)
		{
			DatabaseAccessObjectFactory objFactory = CommonFactory.CreateDataObjectFactory();
			CommandSelect = objFactory.CreateCommand(Connection, CommandType.StoredProcedure);
			CommandSelect.CommandText = "gp_qryScriptRuleDataHasEmptyStringInsteadOfNull_SelectByReportItemID";
			// The parameter is bound by name as an OleDb integer, matching the Int32 key.
			CommandSelect.Parameters.Add(objFactory.CreateCommandParameter("@ReportItemID", OleDbType.Integer, ReportItemID));
			return OpenReader();
		}
		/// <summary>
		/// There is no null check for ReportItemID, because that column is read as a non-null
		/// integer.
		/// </summary>
		public bool IsTableNameNull()
		{
			return DataRecord.IsDBNull(m_TableNameOrdinal);
		}
		public bool IsColumnNameNull()
		{
			return DataRecord.IsDBNull(m_ColumnNameOrdinal);
		}
		public bool IsSummaryNull()
		{
			return DataRecord.IsDBNull(m_SummaryOrdinal);
		}
		public bool IsRuleIDNull()
		{
			return DataRecord.IsDBNull(m_RuleIDOrdinal);
		}
		
		#endregion
	}
}
