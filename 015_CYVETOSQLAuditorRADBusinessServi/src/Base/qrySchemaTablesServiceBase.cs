/*
 * Wraps one data adapter as a service object. A constructor either opens a connection from
 * DataObjectFactory or adopts one passed in. The update, full-fill and query-fill methods then
 * rebind the adapter to that connection on each call and return the adapter's result as is.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qrySchemaTablesServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Holds the one adapter that every data method goes through. It is set only in the
		/// constructors.
		/// </summary>
		protected qrySchemaTablesDataAdapter m_qrySchemaTablesAdapter;
		public qrySchemaTablesServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qrySchemaTablesAdapter = new qrySchemaTablesDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// The caller keeps ownership of the connection passed here. This service neither creates
		/// nor replaces it.
		/// </summary>
		public qrySchemaTablesServiceBase(DatabaseConnection connection) : base()
		{
			this.UseConnectionAndTransaction(connection);
			m_qrySchemaTablesAdapter = new qrySchemaTablesDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		public virtual int UpdateDataSet(qrySchemaTablesDataSet dataSetUpdate)
		{
			m_qrySchemaTablesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaTablesAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Fills the caller's typed DataSet through the adapter after rebinding it to the current
		/// DbConnection.
		/// </summary>
		public virtual int GetAll(qrySchemaTablesDataSet dataSetFill)
		{
			m_qrySchemaTablesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaTablesAdapter.Fill(dataSetFill);
		}

		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_qrySchemaTablesAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaTablesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}


	}
}
