/*
 * Routes reads and writes for one dataset through a single adapter held by the service. The
 * service's DbConnection is the state the two share. It is set once by a constructor, and each
 * data method passes it to the adapter again before the fill or update. A change to the service's
 * connection or transaction therefore reaches the next call without rebuilding the adapter.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qrySchemaVersion_DifferenceInCountOfObjectsServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Bound to the constructor's connection at creation, then rebound to DbConnection at the
		/// start of every data method.
		/// </summary>
		protected qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter m_qrySchemaVersion_DifferenceInCountOfObjectsAdapter;
		public qrySchemaVersion_DifferenceInCountOfObjectsServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qrySchemaVersion_DifferenceInCountOfObjectsAdapter = new qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// UseConnectionAndTransaction is called on the service before the adapter exists, so both
		/// end up tied to the caller's connection.
		/// </summary>
		public qrySchemaVersion_DifferenceInCountOfObjectsServiceBase(DatabaseConnection connection) : base()
		{
			this.UseConnectionAndTransaction(connection);
			m_qrySchemaVersion_DifferenceInCountOfObjectsAdapter = new qrySchemaVersion_DifferenceInCountOfObjectsDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// Sends the rows of dataSetUpdate back through the adapter and returns its result without
		/// checking it.
		/// </summary>
		public virtual int UpdateDataSet(qrySchemaVersion_DifferenceInCountOfObjectsDataSet dataSetUpdate)
		{
			m_qrySchemaVersion_DifferenceInCountOfObjectsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaVersion_DifferenceInCountOfObjectsAdapter.Update(dataSetUpdate);
		}

		public virtual int GetAll(qrySchemaVersion_DifferenceInCountOfObjectsDataSet dataSetFill)
		{
			m_qrySchemaVersion_DifferenceInCountOfObjectsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaVersion_DifferenceInCountOfObjectsAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Takes a plain DataSet and a Query definition, so the caller chooses the target instead
		/// of this service's typed DataSet.
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_qrySchemaVersion_DifferenceInCountOfObjectsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaVersion_DifferenceInCountOfObjectsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}


	}
}
