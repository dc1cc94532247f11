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
	/// Business service base class for the qrySchemaForeignKeyColumns table.
	/// </summary>
	public abstract partial class qrySchemaForeignKeyColumnsServiceBase : BusinessServiceObject
	{
		protected qrySchemaForeignKeyColumnsDataAdapter m_qrySchemaForeignKeyColumnsAdapter;
		/// <summary>
		/// Creates a private connection through the factory for standalone use.
		/// </summary>
		public qrySchemaForeignKeyColumnsServiceBase()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_qrySchemaForeignKeyColumnsAdapter = new qrySchemaForeignKeyColumnsDataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// The adapter shares the caller's connection, so its work joins the caller's transaction.
		/// </summary>
		public qrySchemaForeignKeyColumnsServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_qrySchemaForeignKeyColumnsAdapter = new qrySchemaForeignKeyColumnsDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
	#region PublicMethods
	
		///<summary>
		/// Updates the underlying database table using the changes in the supplied data set.
		///</summary>
		public virtual int UpdateDataSet(qrySchemaForeignKeyColumnsDataSet dataSetUpdate)
		{
			// The binding is applied before Update so that saves commit or roll back with the
			// service's transaction.
			this.m_qrySchemaForeignKeyColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qrySchemaForeignKeyColumnsAdapter.Update(dataSetUpdate);
		}
		
		///<summary>
		/// Retrieves all records from the underlying database table populating the supplied data set.
		///</summary>
		public virtual int GetAll(qrySchemaForeignKeyColumnsDataSet dataSetFill)
		{
			// Rebinds first, so reads see uncommitted changes made in the same transaction.
			this.m_qrySchemaForeignKeyColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qrySchemaForeignKeyColumnsAdapter.Fill(dataSetFill);
		}



		///<summary>
		/// Retrieves the records from the underlying database table that, when combined with the query filter string formed from the specified query definition, populates the supplied data set.
		///</summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The query definition is turned into a filter by the adapter; no checks are made
			// here.
			this.m_qrySchemaForeignKeyColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qrySchemaForeignKeyColumnsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
#endregion
	}
	#pragma warning restore 1591
}
