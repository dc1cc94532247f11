using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using DataAccess = CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	#pragma warning disable 1591
	/// <summary>
	/// Business service base class for the qryScriptRuleDataHasEmptyStringInsteadOfNull table.
	/// </summary>
	public abstract partial class qryScriptRuleDataHasEmptyStringInsteadOfNullServiceBase : BusinessServiceObject
	{
		protected qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapter m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter;
		/// <summary>
		/// Builds its own connection from the factory, so this service does not share a transaction
		/// with any other service unless the second constructor is used.
		/// </summary>
		public qryScriptRuleDataHasEmptyStringInsteadOfNullServiceBase()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter = new qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// Callers pass a connection to enlist this service in their connection and transaction;
		/// the adapter gets that same connection.
		/// </summary>
		public qryScriptRuleDataHasEmptyStringInsteadOfNullServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter = new qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
	#region PublicMethods
	
		///<summary>
		/// Updates the underlying database table using the changes in the supplied data set.
		///</summary>
		public virtual int UpdateDataSet(qryScriptRuleDataHasEmptyStringInsteadOfNullDataSet dataSetUpdate)
		{
			// The connection and transaction are re-applied before every call, so a transaction
			// begun on this service after construction is still picked up by the adapter.
			this.m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter.Update(dataSetUpdate);
		}
		
		///<summary>
		/// Retrieves all records from the underlying database table populating the supplied data set.
		///</summary>
		public virtual int GetAll(qryScriptRuleDataHasEmptyStringInsteadOfNullDataSet dataSetFill)
		{
			this.m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter.Fill(dataSetFill);
		}

		///<summary>
		/// Retrieves data from the underlying database table, filtered by the specified ReportItemID, populating the supplied data set.
		///</summary>
		public virtual int GetByReportItemID(qryScriptRuleDataHasEmptyStringInsteadOfNullDataSet dataSetFill, int ReportItemID)
		{
			this.m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter.UseConnectionAndTransaction(this.DbConnection);
			// FillByReportItemID is declared on the base adapter type, which the field's type
			// inherits; the returned count is whatever the adapter reports.
			return this.m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter.FillByReportItemID(dataSetFill, ReportItemID);
		}


		///<summary>
		/// Retrieves the records from the underlying database table that, when combined with the query filter string formed from the specified query definition, populates the supplied data set.
		///</summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The data set is typed as plain DataSet here, so any table layout the query returns
			// can be filled.
			this.m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleDataHasEmptyStringInsteadOfNullAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
#endregion
	}
	#pragma warning restore 1591
}
