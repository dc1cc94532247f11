/*
 * Exposes one data adapter as a business service object. Either constructor binds the adapter to a
 * DatabaseConnection: a new one made by the data object factory, or one the caller hands in. Each
 * public method first points the adapter at the service's current DbConnection. It then forwards
 * its arguments to the adapter's Update, Fill or FillByQuery and returns that call's int result
 * unchanged.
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
	public abstract partial class QryTablePrimaryKeySummaryServiceBase : BusinessServiceObject
	{
		protected QryTablePrimaryKeySummaryDataAdapter m_QryTablePrimaryKeySummaryAdapter;
		public QryTablePrimaryKeySummaryServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_QryTablePrimaryKeySummaryAdapter = new QryTablePrimaryKeySummaryDataAdapter(this.DbConnection);
		}
		
		public QryTablePrimaryKeySummaryServiceBase(DatabaseConnection connection)
		{
			// There is no base(connection) initializer, so the parameterless base constructor runs
			// first. The caller's connection is then adopted instead of a new one being made.
			this.UseConnectionAndTransaction(connection);
			m_QryTablePrimaryKeySummaryAdapter = new QryTablePrimaryKeySummaryDataAdapter(connection);
		}
		
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		public virtual int UpdateDataSet(QryTablePrimaryKeySummaryDataSet dataSetUpdate)
		{
			// Re-binding on every call keeps the adapter on the DbConnection the service holds at
			// that moment, even if that connection changed after construction.
			m_QryTablePrimaryKeySummaryAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_QryTablePrimaryKeySummaryAdapter.Update(dataSetUpdate);
		}
		
		public virtual int GetAll(QryTablePrimaryKeySummaryDataSet dataSetFill)
		{
			m_QryTablePrimaryKeySummaryAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_QryTablePrimaryKeySummaryAdapter.Fill(dataSetFill);
		}
		
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_QryTablePrimaryKeySummaryAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_QryTablePrimaryKeySummaryAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		

	}
}
