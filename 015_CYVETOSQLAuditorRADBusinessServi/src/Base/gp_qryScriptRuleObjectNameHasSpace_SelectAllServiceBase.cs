#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	
	
	/// <summary>
	/// The base class for <see cref="gp_qryScriptRuleObjectNameHasSpace_SelectAllService"/> that
	/// represents the Service object for the business entity gp_qryScriptRuleObjectNameHasSpace_SelectAll.
	/// </summary>
	public abstract partial class gp_qryScriptRuleObjectNameHasSpace_SelectAllServiceBase : global::RAD.AppFramework.BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter m_gp_qryScriptRuleObjectNameHasSpace_SelectAllAdapter;
		public gp_qryScriptRuleObjectNameHasSpace_SelectAllServiceBase() : base()
		{
			// Creates a connection of its own from the factory returned by
			// CreateDataObjectFactory, and the adapter works on that same connection.
			DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(DataObjectFactory.CreateConnection());
			m_gp_qryScriptRuleObjectNameHasSpace_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter(DbConnection);
		}

		public gp_qryScriptRuleObjectNameHasSpace_SelectAllServiceBase(global::RAD.AppFramework.Data.DatabaseConnection connection) : base()
		{
			// Joins the caller's connection and transaction, so reads and writes here take part in
			// the caller's transaction.
			UseConnectionAndTransaction(connection);
			m_gp_qryScriptRuleObjectNameHasSpace_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter(connection);
		}

		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Store any changes in the dataset to the database
		/// </summary>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_qryScriptRuleObjectNameHasSpace_SelectAllDataSet dataSetUpdate)
		{
			// Rebinds the adapter on every call, so it always uses the service's current
			// connection and transaction.
			m_gp_qryScriptRuleObjectNameHasSpace_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_qryScriptRuleObjectNameHasSpace_SelectAllAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieve all records from gp_qryScriptRuleObjectNameHasSpace_SelectAll table and fill them in the gp_qryScriptRuleObjectNameHasSpace_SelectAllDataSet dataset
		/// </summary> 
		public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.gp_qryScriptRuleObjectNameHasSpace_SelectAllDataSet dataSetFill)
		{
			m_gp_qryScriptRuleObjectNameHasSpace_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the row count the adapter reports; this service offers no lookup by key,
			// only the full fill or a query.
			return m_gp_qryScriptRuleObjectNameHasSpace_SelectAllAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Retreieves all records from gp_qryScriptRuleObjectNameHasSpace_SelectAll given a query and fills them in the dataset
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_gp_qryScriptRuleObjectNameHasSpace_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// The query definition goes straight to the adapter, and its rows go into whatever
			// DataSet the caller passes.
			return m_gp_qryScriptRuleObjectNameHasSpace_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}
#pragma warning restore 1591
