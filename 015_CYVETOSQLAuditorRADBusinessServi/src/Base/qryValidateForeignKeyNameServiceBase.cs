/*
 * Wraps a qryValidateForeignKeyNameDataAdapter so callers can fill, update or query its DataSets
 * through the service's connection. Each method first re-binds the adapter to this.DbConnection
 * and then returns the adapter's int result as is. As a result, the adapter always runs on the
 * service's present connection.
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
	public abstract partial class qryValidateForeignKeyNameServiceBase : BusinessServiceObject
	{
		protected qryValidateForeignKeyNameDataAdapter m_qryValidateForeignKeyNameAdapter;
		#region Constructors
		public qryValidateForeignKeyNameServiceBase() 
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_qryValidateForeignKeyNameAdapter = new qryValidateForeignKeyNameDataAdapter(this.DbConnection);
		}
		public qryValidateForeignKeyNameServiceBase(DatabaseConnection connection)
		{
			// Here the service adopts the caller's connection, and the adapter is built on it too.
			// The re-binding in each method then keeps the two aligned.
			this.UseConnectionAndTransaction(connection);
			this.m_qryValidateForeignKeyNameAdapter = new qryValidateForeignKeyNameDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion
		
		#region CRUD methods
		public virtual int UpdateDataSet(qryValidateForeignKeyNameDataSet dataSetUpdate)
		{
			this.m_qryValidateForeignKeyNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryValidateForeignKeyNameAdapter.Update(dataSetUpdate);
		}
	
		public virtual int GetAll(qryValidateForeignKeyNameDataSet dataSetFill)
		{
			this.m_qryValidateForeignKeyNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryValidateForeignKeyNameAdapter.Fill(dataSetFill);
		}
		#endregion
	
		#region Query methods
		
		/// <summary>
		/// Takes an untyped DataSet and a Query definition, so the filter is built by the caller
		/// rather than fixed by a named method.
		/// </summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			this.m_qryValidateForeignKeyNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryValidateForeignKeyNameAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
