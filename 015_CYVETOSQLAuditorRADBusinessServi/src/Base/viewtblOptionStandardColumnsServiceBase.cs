using System;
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
	public abstract partial class viewtblOptionStandardColumnsServiceBase : BusinessServiceObject
	{
		protected viewtblOptionStandardColumnsDataAdapter m_viewtblOptionStandardColumnsAdapter;
		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		public viewtblOptionStandardColumnsServiceBase():base()
		{
			// Default construction makes a private connection, so no transaction is shared with
			// other services.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Instantiate the table adapter
			m_viewtblOptionStandardColumnsAdapter = new viewtblOptionStandardColumnsDataAdapter(DbConnection);
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public viewtblOptionStandardColumnsServiceBase(DatabaseConnection connection):
			base()
		{
			// Adopting the caller's connection and transaction puts this service in the caller's
			// unit of work; the adapter uses that connection too.
			UseConnectionAndTransaction(connection);

			// Instantiate the table adapter
			m_viewtblOptionStandardColumnsAdapter = new viewtblOptionStandardColumnsDataAdapter(connection);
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
		public virtual int UpdateDataSet(viewtblOptionStandardColumnsDataSet dataSetUpdate)
		{
			// Set the connection for the adapter and update the dataset
			m_viewtblOptionStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Re-binding before the update keeps it within any transaction opened on the service
			// connection after construction.
			return m_viewtblOptionStandardColumnsAdapter.Update(dataSetUpdate);
		}


		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		public virtual int GetAll(viewtblOptionStandardColumnsDataSet dataSetFill)
		{
			// Set the connection for the adapter
			m_viewtblOptionStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Loads all rows; the adapter is bound first so the read shares the service
			// connection.
			return m_viewtblOptionStandardColumnsAdapter.Fill(dataSetFill);
		}

		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		/// <param name="ColumnID">Required for this query to function.</param>
		public virtual int GetByColumnID(viewtblOptionStandardColumnsDataSet dataSetFill, System.Int32 ColumnID)
		{
			// Set the connection for the adapter
			m_viewtblOptionStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Loads only rows matching ColumnID. Being an Int32, the id cannot be null; zero is
			// passed through unchanged.
			return m_viewtblOptionStandardColumnsAdapter.FillByColumnID(dataSetFill, ColumnID);
		}

		/// <Summary>
		/// Fills the dataset based on the supplied query definition.
		/// </Summary>
		/// <param name="dataSetFill">The Dataset to be filled.</param>
		/// <param name="queryDefinition">Fills dataset based on the supplied query definition</param>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Set the connection for the adapter and perform the query based fill and return dataset
			m_viewtblOptionStandardColumnsAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Any DataSet is accepted, so its tables must suit the query definition's result.
			return m_viewtblOptionStandardColumnsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
