using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <Summary>
	/// The Base Test Service 
	/// </Summary>
	public abstract partial class qryValidateIndexNameServiceBase : BusinessServiceObject
	{
		protected qryValidateIndexNameDataAdapter m_qryValidateIndexNameAdapter;
		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		public qryValidateIndexNameServiceBase():base()
		{
			// The default constructor builds its own connection from the factory, so this service
			// does not share a transaction with any other service unless one is passed in.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Instantiate the table adapter
			m_qryValidateIndexNameAdapter = new qryValidateIndexNameDataAdapter(DbConnection);
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public qryValidateIndexNameServiceBase(DatabaseConnection connection):
			base()
		{
			// Joining the caller's connection and transaction lets several services read and write
			// inside one unit of work; the adapter below is built on the same connection.
			UseConnectionAndTransaction(connection);

			// Instantiate the table adapter
			m_qryValidateIndexNameAdapter = new qryValidateIndexNameDataAdapter(connection);
		}

		/// <Summary>
		/// Used to Instantiate the Data Access Objects Factory
		/// </Summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Use This to instantiate the Factory for the Data Access Objects
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <Summary>
		/// Updates the database from this dataset.
		/// <param name="dataSetUpdate">The DataSet to update</param>
		/// </Summary>
		public virtual int UpdateDataSet(qryValidateIndexNameDataSet dataSetUpdate)
		{
			// Set the connection for the adapter and update the dataset
			m_qryValidateIndexNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The adapter is re-pointed at the service connection before every call, so a
			// transaction begun after construction still covers this update. The return value is
			// the count the adapter reports.
			return m_qryValidateIndexNameAdapter.Update(dataSetUpdate);
		}


		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		public virtual int GetAll(qryValidateIndexNameDataSet dataSetFill)
		{
			// Set the connection for the adapter
			m_qryValidateIndexNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Re-binding before each fill keeps reads on the same connection and transaction as
			// any pending writes.
			return m_qryValidateIndexNameAdapter.Fill(dataSetFill);
		}

		/// <Summary>
		/// Fills the dataset based on the supplied query definition.
		/// </Summary>
		/// <param name="dataSetFill">The Dataset to be filled.</param>
		/// <param name="queryDefinition">Fills dataset based on the supplied query definition</param>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Set the connection for the adapter and perform the query based fill and return dataset
			m_qryValidateIndexNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The target is a plain DataSet, so the caller must supply one whose tables match what
			// the query returns.
			return m_qryValidateIndexNameAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
