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
	public abstract partial class qryValidateDefaultNameServiceBase : BusinessServiceObject
	{
		protected qryValidateDefaultNameDataAdapter m_qryValidateDefaultNameAdapter;
		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		public qryValidateDefaultNameServiceBase():base()
		{
			// Builds a private connection from the factory; pass a connection instead to share a
			// transaction with other services.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Instantiate the table adapter
			m_qryValidateDefaultNameAdapter = new qryValidateDefaultNameDataAdapter(DbConnection);
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public qryValidateDefaultNameServiceBase(DatabaseConnection connection):
			base()
		{
			// Adopts the caller's connection and transaction so this service's work commits or
			// rolls back with theirs.
			UseConnectionAndTransaction(connection);

			// Instantiate the table adapter
			m_qryValidateDefaultNameAdapter = new qryValidateDefaultNameDataAdapter(connection);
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
		public virtual int UpdateDataSet(qryValidateDefaultNameDataSet dataSetUpdate)
		{
			// Set the connection for the adapter and update the dataset
			m_qryValidateDefaultNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The adapter is bound again before each call so it follows any transaction started on
			// the service connection after construction.
			return m_qryValidateDefaultNameAdapter.Update(dataSetUpdate);
		}


		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		public virtual int GetAll(qryValidateDefaultNameDataSet dataSetFill)
		{
			// Set the connection for the adapter
			m_qryValidateDefaultNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Binding here keeps the fill inside the current transaction, so uncommitted changes
			// made through the same connection are visible.
			return m_qryValidateDefaultNameAdapter.Fill(dataSetFill);
		}

		/// <Summary>
		/// Fills the dataset based on the supplied query definition.
		/// </Summary>
		/// <param name="dataSetFill">The Dataset to be filled.</param>
		/// <param name="queryDefinition">Fills dataset based on the supplied query definition</param>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Set the connection for the adapter and perform the query based fill and return dataset
			m_qryValidateDefaultNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Accepts any DataSet; its table layout must fit the rows the query definition
			// returns.
			return m_qryValidateDefaultNameAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
