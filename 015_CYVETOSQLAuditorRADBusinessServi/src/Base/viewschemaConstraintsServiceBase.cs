/*
 * Exposes viewschemaConstraints data via a viewschemaConstraintsDataAdapter kept in a protected
 * field. Every method first hands the adapter the service's DbConnection through
 * UseConnectionAndTransaction. It then calls the matching adapter method and returns its int
 * result unchanged. Lookups cover the full set, a table name/owner/constraint name triple, and a
 * caller-built Query, while UpdateDataSet passes a typed DataSet to the adapter's Update.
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
	public abstract partial class viewschemaConstraintsServiceBase : BusinessServiceObject
	{
		protected viewschemaConstraintsDataAdapter m_viewschemaConstraintsAdapter;
		#region Constructors
		public viewschemaConstraintsServiceBase() 
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_viewschemaConstraintsAdapter = new viewschemaConstraintsDataAdapter(this.DbConnection);
		}
		public viewschemaConstraintsServiceBase(DatabaseConnection connection)
		{
			// The service adopts the caller's connection, and the adapter is built on it directly,
			// so both start on one connection.
			this.UseConnectionAndTransaction(connection);
			this.m_viewschemaConstraintsAdapter = new viewschemaConstraintsDataAdapter(connection);
		}
		#endregion

		#region CreateDataObjectFactory
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion

		#region CRUD methods
		public virtual int UpdateDataSet(viewschemaConstraintsDataSet dataSetUpdate)
		{
			this.m_viewschemaConstraintsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_viewschemaConstraintsAdapter.Update(dataSetUpdate);
		}
	
		public virtual int GetAll(viewschemaConstraintsDataSet dataSetFill)
		{
			this.m_viewschemaConstraintsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_viewschemaConstraintsAdapter.Fill(dataSetFill);
		}
	
		/// <summary>
		/// TableName, TableOwner and ConstraintName pass through in this order. All three are
		/// strings, so the compiler will not catch a swapped pair.
		/// </summary>
		public virtual int GetByTableNameAndTableOwnerAndConstraintName(viewschemaConstraintsDataSet dataSetFill, string TableName, string TableOwner, string ConstraintName)
		{
			this.m_viewschemaConstraintsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_viewschemaConstraintsAdapter.FillByTableNameAndTableOwnerAndConstraintName(dataSetFill, TableName, TableOwner, ConstraintName);
		}
		#endregion
	
		#region Query methods
		
		/// <summary>
		/// Accepts any DataSet, with rows chosen by the Query definition rather than by fixed keys.
		/// </summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			this.m_viewschemaConstraintsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_viewschemaConstraintsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
	}
}
