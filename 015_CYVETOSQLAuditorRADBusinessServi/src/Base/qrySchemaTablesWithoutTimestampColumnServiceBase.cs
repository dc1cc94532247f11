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
	public abstract partial class qrySchemaTablesWithoutTimestampColumnServiceBase : BusinessServiceObject
	{
		protected qrySchemaTablesWithoutTimestampColumnDataAdapter m_qrySchemaTablesWithoutTimestampColumnAdapter;
		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		public qrySchemaTablesWithoutTimestampColumnServiceBase():base()
		{
			// The default path creates a fresh connection, so nothing is shared with other
			// services unless a connection is passed to the other constructor.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Instantiate the table adapter
			m_qrySchemaTablesWithoutTimestampColumnAdapter = new qrySchemaTablesWithoutTimestampColumnDataAdapter(DbConnection);
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public qrySchemaTablesWithoutTimestampColumnServiceBase(DatabaseConnection connection):
			base()
		{
			// Taking over the caller's connection and transaction makes this service's reads and
			// writes part of the caller's unit of work.
			UseConnectionAndTransaction(connection);

			// Instantiate the table adapter
			m_qrySchemaTablesWithoutTimestampColumnAdapter = new qrySchemaTablesWithoutTimestampColumnDataAdapter(connection);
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
		public virtual int UpdateDataSet(qrySchemaTablesWithoutTimestampColumnDataSet dataSetUpdate)
		{
			// Set the connection for the adapter and update the dataset
			m_qrySchemaTablesWithoutTimestampColumnAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The adapter is pointed at the service connection on every call, so any transaction
			// begun later on that connection covers the update too.
			return m_qrySchemaTablesWithoutTimestampColumnAdapter.Update(dataSetUpdate);
		}


		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		public virtual int GetAll(qrySchemaTablesWithoutTimestampColumnDataSet dataSetFill)
		{
			// Set the connection for the adapter
			m_qrySchemaTablesWithoutTimestampColumnAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Binding before the fill keeps the read inside the same transaction as earlier writes
			// on this connection.
			return m_qrySchemaTablesWithoutTimestampColumnAdapter.Fill(dataSetFill);
		}

		/// <Summary>
		/// Fills the dataset based on the supplied query definition.
		/// </Summary>
		/// <param name="dataSetFill">The Dataset to be filled.</param>
		/// <param name="queryDefinition">Fills dataset based on the supplied query definition</param>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Set the connection for the adapter and perform the query based fill and return dataset
			m_qrySchemaTablesWithoutTimestampColumnAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Any DataSet is accepted; its tables must match the result shape of the query
			// definition.
			return m_qrySchemaTablesWithoutTimestampColumnAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
