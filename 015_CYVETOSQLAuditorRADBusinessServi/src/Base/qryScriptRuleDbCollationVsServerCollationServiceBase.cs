/*
 * Gives callers read, update and query access to qryScriptRuleDbCollationVsServerCollation data
 * through one adapter held by the service. Every public method takes the same two steps: it binds
 * the adapter to the service's current DbConnection, then delegates to the adapter and returns the
 * adapter's int result unchanged. Either constructor sets the adapter field before any method can
 * run.
 */
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.BusinessService;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qryScriptRuleDbCollationVsServerCollationServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Created once per service instance and shared by all methods. Its connection is re-bound
		/// on every call rather than relied on from construction.
		/// </summary>
		protected qryScriptRuleDbCollationVsServerCollationDataAdapter m_qryScriptRuleDbCollationVsServerCollationAdapter;
		#region Constructors
		public qryScriptRuleDbCollationVsServerCollationServiceBase() 
		{
			// With no connection supplied, the service builds its own wrapper from
			// DataObjectFactory, and the adapter receives that same wrapper.
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_qryScriptRuleDbCollationVsServerCollationAdapter = new qryScriptRuleDbCollationVsServerCollationDataAdapter(this.DbConnection);
		}
		public qryScriptRuleDbCollationVsServerCollationServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_qryScriptRuleDbCollationVsServerCollationAdapter = new qryScriptRuleDbCollationVsServerCollationDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		
		#region CRUD methods
		public virtual int UpdateDataSet(qryScriptRuleDbCollationVsServerCollationDataSet dataSetUpdate)
		{
			// Re-binding first keeps the adapter on the service's current connection and
			// transaction, even if the service's DbConnection is no longer the one the adapter was
			// built with.
			this.m_qryScriptRuleDbCollationVsServerCollationAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleDbCollationVsServerCollationAdapter.Update(dataSetUpdate);
		}
	
		public virtual int GetAll(qryScriptRuleDbCollationVsServerCollationDataSet dataSetFill)
		{
			this.m_qryScriptRuleDbCollationVsServerCollationAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleDbCollationVsServerCollationAdapter.Fill(dataSetFill);
		}
		#endregion
	
		#region Query methods
		
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			this.m_qryScriptRuleDbCollationVsServerCollationAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleDbCollationVsServerCollationAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
