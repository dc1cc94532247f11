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
	/// Business service base class for the qrySchemaIndexColumnList table.
	/// </summary>
	public abstract partial class qrySchemaIndexColumnListServiceBase : BusinessServiceObject
	{
		protected qrySchemaIndexColumnListDataAdapter m_qrySchemaIndexColumnListAdapter;
		/// <summary>
		/// Opens no shared transaction; this instance works on a connection of its own.
		/// </summary>
		public qrySchemaIndexColumnListServiceBase()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_qrySchemaIndexColumnListAdapter = new qrySchemaIndexColumnListDataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// Use this overload to run inside a caller's connection and transaction.
		/// </summary>
		public qrySchemaIndexColumnListServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_qrySchemaIndexColumnListAdapter = new qrySchemaIndexColumnListDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
	#region PublicMethods
	
		///<summary>
		/// Updates the underlying database table using the changes in the supplied data set.
		///</summary>
		public virtual int UpdateDataSet(qrySchemaIndexColumnListDataSet dataSetUpdate)
		{
			// Rebinding before the update keeps the adapter on the service's current transaction,
			// not the one present when it was built.
			this.m_qrySchemaIndexColumnListAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qrySchemaIndexColumnListAdapter.Update(dataSetUpdate);
		}
		
		///<summary>
		/// Retrieves all records from the underlying database table populating the supplied data set.
		///</summary>
		public virtual int GetAll(qrySchemaIndexColumnListDataSet dataSetFill)
		{
			// The adapter is rebound on every call because the service's transaction can change
			// between calls.
			this.m_qrySchemaIndexColumnListAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qrySchemaIndexColumnListAdapter.Fill(dataSetFill);
		}



		///<summary>
		/// Retrieves the records from the underlying database table that, when combined with the query filter string formed from the specified query definition, populates the supplied data set.
		///</summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The filter comes from the query definition; the result goes into an untyped data
			// set.
			this.m_qrySchemaIndexColumnListAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qrySchemaIndexColumnListAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
#endregion
	}
	#pragma warning restore 1591
}
