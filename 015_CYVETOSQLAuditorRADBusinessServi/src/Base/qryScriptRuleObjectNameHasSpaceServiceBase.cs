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
	/// Business service base class for the qryScriptRuleObjectNameHasSpace table.
	/// </summary>
	public abstract partial class qryScriptRuleObjectNameHasSpaceServiceBase : BusinessServiceObject
	{
		protected qryScriptRuleObjectNameHasSpaceDataAdapter m_qryScriptRuleObjectNameHasSpaceAdapter;
		/// <summary>
		/// Default constructor; the connection comes from the factory, with no transaction from
		/// outside.
		/// </summary>
		public qryScriptRuleObjectNameHasSpaceServiceBase()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_qryScriptRuleObjectNameHasSpaceAdapter = new qryScriptRuleObjectNameHasSpaceDataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// The adapter is built on the caller's connection so both stay in one transaction.
		/// </summary>
		public qryScriptRuleObjectNameHasSpaceServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_qryScriptRuleObjectNameHasSpaceAdapter = new qryScriptRuleObjectNameHasSpaceDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
	#region PublicMethods
	
		///<summary>
		/// Updates the underlying database table using the changes in the supplied data set.
		///</summary>
		public virtual int UpdateDataSet(qryScriptRuleObjectNameHasSpaceDataSet dataSetUpdate)
		{
			// Binding is applied again before every operation, not only at construction.
			this.m_qryScriptRuleObjectNameHasSpaceAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleObjectNameHasSpaceAdapter.Update(dataSetUpdate);
		}
		
		///<summary>
		/// Retrieves all records from the underlying database table populating the supplied data set.
		///</summary>
		public virtual int GetAll(qryScriptRuleObjectNameHasSpaceDataSet dataSetFill)
		{
			// Reads run on the same connection and transaction as writes.
			this.m_qryScriptRuleObjectNameHasSpaceAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleObjectNameHasSpaceAdapter.Fill(dataSetFill);
		}



		///<summary>
		/// Retrieves the records from the underlying database table that, when combined with the query filter string formed from the specified query definition, populates the supplied data set.
		///</summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Fills an untyped data set from a filter built out of the query definition.
			this.m_qryScriptRuleObjectNameHasSpaceAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryScriptRuleObjectNameHasSpaceAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
#endregion
	}
	#pragma warning restore 1591
}
