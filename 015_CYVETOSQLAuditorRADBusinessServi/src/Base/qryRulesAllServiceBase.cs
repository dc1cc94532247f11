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
	/// Business service base class for the qryRulesAll table.
	/// </summary>
	public abstract partial class qryRulesAllServiceBase : BusinessServiceObject
	{
		protected qryRulesAllDataAdapter m_qryRulesAllAdapter;
		/// <summary>
		/// Opens a connection of its own through the common factory.
		/// </summary>
		public qryRulesAllServiceBase()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			this.m_qryRulesAllAdapter = new qryRulesAllDataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// Shares the caller's connection so this service's work joins the caller's transaction.
		/// </summary>
		public qryRulesAllServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			this.m_qryRulesAllAdapter = new qryRulesAllDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
		
	#region PublicMethods
	
		///<summary>
		/// Updates the underlying database table using the changes in the supplied data set.
		///</summary>
		public virtual int UpdateDataSet(qryRulesAllDataSet dataSetUpdate)
		{
			// Rebinding before Update makes the save follow the service's current transaction.
			this.m_qryRulesAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryRulesAllAdapter.Update(dataSetUpdate);
		}
		
		///<summary>
		/// Retrieves all records from the underlying database table populating the supplied data set.
		///</summary>
		public virtual int GetAll(qryRulesAllDataSet dataSetFill)
		{
			// Reads are rebound the same way as writes.
			this.m_qryRulesAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryRulesAllAdapter.Fill(dataSetFill);
		}



		///<summary>
		/// Retrieves the records from the underlying database table that, when combined with the query filter string formed from the specified query definition, populates the supplied data set.
		///</summary>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Results go into an untyped data set built from the query definition.
			this.m_qryRulesAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			return this.m_qryRulesAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
#endregion
	}
	#pragma warning restore 1591
}
