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
	/// Business service base class for the qryScriptRuleTableMissingStandardColumns table.
	/// </summary>
	public abstract partial class qryScriptRuleTableMissingStandardColumnsServiceBase : BusinessServiceObject
	{
		protected qryScriptRuleTableMissingStandardColumnsDataAdapter m_qryScriptRuleTableMissingStandardColumnsAdapter;
		/// <summary>
		/// Builds a connection of its own; work done here is not part of any caller's transaction.
		/// </summary>
		public qryScriptRuleTableMissingStandardColumnsServiceBase()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_qryScriptRuleTableMissingStandardColumnsAdapter = new qryScriptRuleTableMissingStandardColumnsDataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// Use this constructor when the work must commit or roll back together with other services
		/// on the same connection.
		/// </summary>
		public qryScriptRuleTableMissingStandardColumnsServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_qryScriptRuleTableMissingStandardColumnsAdapter = new qryScriptRuleTableMissingStandardColumnsDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
	#region PublicMethods
	
		///<summary>
		/// Updates the underlying database table using the changes in the supplied data set.
		///</summary>
		public virtual int UpdateDataSet(qryScriptRuleTableMissingStandardColumnsDataSet dataSetUpdate)
		{
			// Rebinding before the save keeps it in the service's current transaction.
			this.m_qryScriptRuleTableMissingStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleTableMissingStandardColumnsAdapter.Update(dataSetUpdate);
		}
		
		///<summary>
		/// Retrieves all records from the underlying database table populating the supplied data set.
		///</summary>
		public virtual int GetAll(qryScriptRuleTableMissingStandardColumnsDataSet dataSetFill)
		{
			// The adapter is rebound on each read because the transaction can change after
			// construction.
			this.m_qryScriptRuleTableMissingStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleTableMissingStandardColumnsAdapter.Fill(dataSetFill);
		}



		///<summary>
		/// Retrieves the records from the underlying database table that, when combined with the query filter string formed from the specified query definition, populates the supplied data set.
		///</summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The filter comes from the query definition; no checks are made here.
			this.m_qryScriptRuleTableMissingStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleTableMissingStandardColumnsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
#endregion
	}
	#pragma warning restore 1591
}
