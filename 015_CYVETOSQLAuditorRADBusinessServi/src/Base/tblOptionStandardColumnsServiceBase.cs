/*
 * Delegates tblOptionStandardColumns reads and writes to a single
 * tblOptionStandardColumnsDataAdapter. Before every adapter call, the service re-binds the adapter
 * to its own DbConnection, so the adapter follows the service's connection and transaction. Each
 * method returns the adapter's int result without change. Access is by whole set, by ColumnID, or
 * by a caller-built Query.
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
	public abstract partial class tblOptionStandardColumnsServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Set by both constructors, and reachable from subclasses because it is protected.
		/// </summary>
		protected tblOptionStandardColumnsDataAdapter m_tblOptionStandardColumnsAdapter;
		#region Constructors
		public tblOptionStandardColumnsServiceBase() 
		{
			// Without a given connection, the service wraps a fresh one from DataObjectFactory,
			// and the adapter is handed that very same wrapper.
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_tblOptionStandardColumnsAdapter = new tblOptionStandardColumnsDataAdapter(this.DbConnection);
		}
		public tblOptionStandardColumnsServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_tblOptionStandardColumnsAdapter = new tblOptionStandardColumnsDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		
		#region CRUD methods
		public virtual int UpdateDataSet(tblOptionStandardColumnsDataSet dataSetUpdate)
		{
			this.m_tblOptionStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_tblOptionStandardColumnsAdapter.Update(dataSetUpdate);
		}
	
		public virtual int GetAll(tblOptionStandardColumnsDataSet dataSetFill)
		{
			this.m_tblOptionStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_tblOptionStandardColumnsAdapter.Fill(dataSetFill);
		}
	
		/// <summary>
		/// ColumnID is passed as is to the adapter's FillByColumnID. The service adds no range
		/// check, so any int, including zero or a negative value, reaches the adapter.
		/// </summary>
		public virtual int GetByColumnID(tblOptionStandardColumnsDataSet dataSetFill, int ColumnID)
		{
			this.m_tblOptionStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_tblOptionStandardColumnsAdapter.FillByColumnID(dataSetFill, ColumnID);
		}
		#endregion
	
		#region Query methods
		
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			this.m_tblOptionStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_tblOptionStandardColumnsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
