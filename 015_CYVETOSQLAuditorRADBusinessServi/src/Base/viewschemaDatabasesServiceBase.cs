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
	public abstract partial class viewschemaDatabasesServiceBase : BusinessServiceObject
	{
		protected viewschemaDatabasesDataAdapter m_viewschemaDatabasesAdapter;
		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		public viewschemaDatabasesServiceBase():base()
		{
			// Default construction creates its own connection, separate from other services'
			// transactions.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Instantiate the table adapter
			m_viewschemaDatabasesAdapter = new viewschemaDatabasesDataAdapter(DbConnection);
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public viewschemaDatabasesServiceBase(DatabaseConnection connection):
			base()
		{
			// Taking the caller's connection and transaction makes this service part of the
			// caller's unit of work.
			UseConnectionAndTransaction(connection);

			// Instantiate the table adapter
			m_viewschemaDatabasesAdapter = new viewschemaDatabasesDataAdapter(connection);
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
		public virtual int UpdateDataSet(viewschemaDatabasesDataSet dataSetUpdate)
		{
			// Set the connection for the adapter and update the dataset
			m_viewschemaDatabasesAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Re-binding before the update keeps it inside any transaction opened on the service
			// connection since construction.
			return m_viewschemaDatabasesAdapter.Update(dataSetUpdate);
		}


		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		public virtual int GetAll(viewschemaDatabasesDataSet dataSetFill)
		{
			// Set the connection for the adapter
			m_viewschemaDatabasesAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Reads every row after binding to the service connection.
			return m_viewschemaDatabasesAdapter.Fill(dataSetFill);
		}

		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		/// <param name="DatabaseServer">Required for this query to function.</param>
		/// <param name="DatabaseName">Required for this query to function.</param>
		public virtual int GetByDatabaseServerAndDatabaseName(viewschemaDatabasesDataSet dataSetFill, System.String DatabaseServer, System.String DatabaseName)
		{
			// Set the connection for the adapter
			m_viewschemaDatabasesAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Filters by both server and database name strings; how null or empty values behave is
			// decided by the adapter.
			return m_viewschemaDatabasesAdapter.FillByDatabaseServerAndDatabaseName(dataSetFill, DatabaseServer, DatabaseName);
		}

		/// <Summary>
		/// Fills the dataset based on the supplied query definition.
		/// </Summary>
		/// <param name="dataSetFill">The Dataset to be filled.</param>
		/// <param name="queryDefinition">Fills dataset based on the supplied query definition</param>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Set the connection for the adapter and perform the query based fill and return dataset
			m_viewschemaDatabasesAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The DataSet is untyped, so its tables must fit what the query definition returns.
			return m_viewschemaDatabasesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
