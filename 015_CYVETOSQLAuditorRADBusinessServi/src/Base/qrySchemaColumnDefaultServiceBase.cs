/*
 * Lets callers read and save rows through one data adapter behind a service object. Each instance
 * owns a connection and an adapter. Every data method first rebinds the adapter to the service's
 * current DbConnection and then delegates the fill or update to it.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qrySchemaColumnDefaultServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Created in either constructor and reused by every call. No shown code replaces it after
		/// construction.
		/// </summary>
		protected qrySchemaColumnDefaultDataAdapter m_qrySchemaColumnDefaultAdapter;
		public qrySchemaColumnDefaultServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qrySchemaColumnDefaultAdapter = new qrySchemaColumnDefaultDataAdapter(this.DbConnection);
		}

		public qrySchemaColumnDefaultServiceBase(DatabaseConnection connection) : base()
		{
			this.UseConnectionAndTransaction(connection);
			m_qrySchemaColumnDefaultAdapter = new qrySchemaColumnDefaultDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// Rebinding first means the adapter writes through whatever connection and transaction the
		/// service holds now, not only the one it was built with. The adapter's result is returned
		/// unchanged.
		/// </summary>
		public virtual int UpdateDataSet(qrySchemaColumnDefaultDataSet dataSetUpdate)
		{
			m_qrySchemaColumnDefaultAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaColumnDefaultAdapter.Update(dataSetUpdate);
		}

		public virtual int GetAll(qrySchemaColumnDefaultDataSet dataSetFill)
		{
			m_qrySchemaColumnDefaultAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaColumnDefaultAdapter.Fill(dataSetFill);
		}

		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_qrySchemaColumnDefaultAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaColumnDefaultAdapter.FillByQuery(dataSetFill, queryDefinition);
		}


	}
}
