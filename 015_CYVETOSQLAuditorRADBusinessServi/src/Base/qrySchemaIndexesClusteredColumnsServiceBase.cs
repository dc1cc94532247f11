/*
 * Puts a business service in front of one data adapter. The service owns or borrows a
 * DatabaseConnection, depending on which constructor builds it, and hands that connection to the
 * adapter. Each public call re-applies the current connection to the adapter before delegating, so
 * reads and writes follow any later change to DbConnection. Results are the adapter's int return
 * values, passed through unchanged.
 */
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qrySchemaIndexesClusteredColumnsServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// This adapter is the only object in the class that talks to the database; every public
		/// method goes through it.
		/// </summary>
		protected qrySchemaIndexesClusteredColumnsDataAdapter m_qrySchemaIndexesClusteredColumnsAdapter;
		public qrySchemaIndexesClusteredColumnsServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qrySchemaIndexesClusteredColumnsAdapter = new qrySchemaIndexesClusteredColumnsDataAdapter(this.DbConnection);
		}
		
		/// <summary>
		/// Adopts the caller's connection instead of making one, so work here uses the caller's
		/// DbConnection.
		/// </summary>
		public qrySchemaIndexesClusteredColumnsServiceBase(DatabaseConnection connection)
		{
			this.UseConnectionAndTransaction(connection);
			m_qrySchemaIndexesClusteredColumnsAdapter = new qrySchemaIndexesClusteredColumnsDataAdapter(connection);
		}
		
		/// <summary>
		/// Overrides the base hook so the data access factory comes from CommonFactory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		public virtual int UpdateDataSet(qrySchemaIndexesClusteredColumnsDataSet dataSetUpdate)
		{
			m_qrySchemaIndexesClusteredColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaIndexesClusteredColumnsAdapter.Update(dataSetUpdate);
		}
		
		/// <summary>
		/// The adapter fills the given data set in place; the int it returns is handed back
		/// untouched.
		/// </summary>
		public virtual int GetAll(qrySchemaIndexesClusteredColumnsDataSet dataSetFill)
		{
			m_qrySchemaIndexesClusteredColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaIndexesClusteredColumnsAdapter.Fill(dataSetFill);
		}
		
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_qrySchemaIndexesClusteredColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaIndexesClusteredColumnsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		

	}
}
