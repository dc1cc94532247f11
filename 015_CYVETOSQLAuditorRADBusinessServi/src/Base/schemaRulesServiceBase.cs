/*
 * Provides schemaRules access by delegating to a schemaRulesDataAdapter that shares the service's
 * connection. Each method re-binds the adapter to this.DbConnection and returns the adapter's int
 * result. The methods cover update, fill-all, lookup by name and owner, and Query-driven fills.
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
	public abstract partial class schemaRulesServiceBase : BusinessServiceObject
	{
		protected schemaRulesDataAdapter m_schemaRulesAdapter;
		#region Constructors
		public schemaRulesServiceBase() 
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_schemaRulesAdapter = new schemaRulesDataAdapter(this.DbConnection);
		}
		/// <summary>
		/// With a caller-supplied connection, the service adopts it through
		/// UseConnectionAndTransaction, and the adapter is constructed on the same object.
		/// </summary>
		public schemaRulesServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_schemaRulesAdapter = new schemaRulesDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		
		#region CRUD methods
		public virtual int UpdateDataSet(schemaRulesDataSet dataSetUpdate)
		{
			// The re-bind comes first so the Update runs on whatever connection and transaction
			// the service currently holds.
			this.m_schemaRulesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_schemaRulesAdapter.Update(dataSetUpdate);
		}
	
		public virtual int GetAll(schemaRulesDataSet dataSetFill)
		{
			this.m_schemaRulesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_schemaRulesAdapter.Fill(dataSetFill);
		}
	
		/// <summary>
		/// Name comes before Owner here, the reverse of GetByOwnerAndName in
		/// viewschemaTablesServiceBase. Both are strings, so a swapped call compiles but searches
		/// for the wrong values.
		/// </summary>
		public virtual int GetByNameAndOwner(schemaRulesDataSet dataSetFill, string Name, string Owner)
		{
			this.m_schemaRulesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_schemaRulesAdapter.FillByNameAndOwner(dataSetFill, Name, Owner);
		}
		#endregion
	
		#region Query methods
		
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			this.m_schemaRulesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_schemaRulesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
