/*
 * Reaches viewschemaTables data through a viewschemaTablesDataAdapter held by the service. Each
 * method re-binds the adapter to this.DbConnection, delegates to the adapter method of the same
 * purpose, and returns that call's int result. The connection is either created from
 * DataObjectFactory or supplied by the caller.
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
	public abstract partial class viewschemaTablesServiceBase : BusinessServiceObject
	{
		protected viewschemaTablesDataAdapter m_viewschemaTablesAdapter;
		#region Constructors
		public viewschemaTablesServiceBase() 
		{
			// The parameterless path wraps a new connection from DataObjectFactory and gives the
			// adapter that same wrapper, so the service and adapter share it from the start.
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_viewschemaTablesAdapter = new viewschemaTablesDataAdapter(this.DbConnection);
		}
		public viewschemaTablesServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_viewschemaTablesAdapter = new viewschemaTablesDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		
		#region CRUD methods
		public virtual int UpdateDataSet(viewschemaTablesDataSet dataSetUpdate)
		{
			this.m_viewschemaTablesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_viewschemaTablesAdapter.Update(dataSetUpdate);
		}
	
		public virtual int GetAll(viewschemaTablesDataSet dataSetFill)
		{
			this.m_viewschemaTablesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_viewschemaTablesAdapter.Fill(dataSetFill);
		}
	
		/// <summary>
		/// Owner precedes Name here, the opposite of GetByNameAndOwner in schemaRulesServiceBase.
		/// Both are strings, so mixed-up arguments compile and simply match other rows.
		/// </summary>
		public virtual int GetByOwnerAndName(viewschemaTablesDataSet dataSetFill, string Owner, string Name)
		{
			this.m_viewschemaTablesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_viewschemaTablesAdapter.FillByOwnerAndName(dataSetFill, Owner, Name);
		}
		#endregion
	
		#region Query methods
		
		/// <summary>
		/// Unlike the typed methods, this accepts any DataSet, with rows chosen by the Query
		/// definition.
		/// </summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			this.m_viewschemaTablesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_viewschemaTablesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
