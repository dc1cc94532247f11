/*
 * Wraps a single data adapter as a service object. A constructor sets up the connection the two
 * share, either created from DataObjectFactory or handed in. Each data method rebinds the adapter
 * to it and returns the adapter's result.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qryValidateTableNameServiceBase : BusinessServiceObject
	{
		protected qryValidateTableNameDataAdapter m_qryValidateTableNameAdapter;
		/// <summary>
		/// The connection built here comes from DataObjectFactory and is given to both the service
		/// and its adapter.
		/// </summary>
		public qryValidateTableNameServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qryValidateTableNameAdapter = new qryValidateTableNameDataAdapter(this.DbConnection);
		}

		public qryValidateTableNameServiceBase(DatabaseConnection connection) : base()
		{
			this.UseConnectionAndTransaction(connection);
			m_qryValidateTableNameAdapter = new qryValidateTableNameDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		public virtual int UpdateDataSet(qryValidateTableNameDataSet dataSetUpdate)
		{
			m_qryValidateTableNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryValidateTableNameAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Loads every row the adapter's Fill returns into the caller's typed DataSet. The adapter
		/// is rebound to DbConnection first, so a connection changed on the service since
		/// construction is used.
		/// </summary>
		public virtual int GetAll(qryValidateTableNameDataSet dataSetFill)
		{
			m_qryValidateTableNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryValidateTableNameAdapter.Fill(dataSetFill);
		}

		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_qryValidateTableNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryValidateTableNameAdapter.FillByQuery(dataSetFill, queryDefinition);
		}


	}
}
