using System;
using System.Data;

using RAD.AppFramework.QueryObjects;
using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <summary>
	/// Provides business services for the viewschemaColumns table.
	/// </summary>
	public abstract partial class viewschemaColumnsServiceBase : BusinessServiceObject
	{
		protected viewschemaColumnsDataAdapter m_viewschemaColumnsAdapter;
		/// <summary>
		/// Initializes a new instance of the viewschemaColumnsServiceBase class.
		/// </summary>
		public viewschemaColumnsServiceBase()
		{
			// The parameterless constructor opens a connection owned by this instance alone,
			// outside any other service's transaction.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Follows the assignment above so the adapter is given the new connection, not an
			// unset one.
			m_viewschemaColumnsAdapter = new viewschemaColumnsDataAdapter(DbConnection);
		}

		/// <summary>
		/// Initializes a new instance of the viewschemaColumnsServiceBase class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public viewschemaColumnsServiceBase(DatabaseConnection connection)
		{
			// Binding to the supplied connection puts this service in the caller's transaction.
			UseConnectionAndTransaction(connection);

			// The adapter shares that connection so its reads and writes join the same
			// transaction.
			m_viewschemaColumnsAdapter = new viewschemaColumnsDataAdapter(connection);
		}


		#region Type-Specific Members

		/// <summary>
		/// Calls CommonFactory.CreateDataObjectFactory in order to instantiate the factory.
		/// </summary>
		/// <returns>An instance of the database-independent DatabaseAccessObjectFactory.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// The common factory keeps the connection kind the same across all services.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion // Type-Specific Members

		#region Get Methods

		/// <summary>
		/// Updates a collection of rows in the data source.
		/// </summary>
		/// <param name="dataSetUpdate">A collection of rows to be updated in the data source.</param>
		/// <returns>The number of objects successfully updated in the data source.</returns>
		public virtual int UpdateDataSet(viewschemaColumnsDataSet dataSetUpdate)
		{
			// Rebinding before each update honours the connection and transaction current at call
			// time.
			m_viewschemaColumnsAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the count of rows written; zero when nothing is pending.
			return m_viewschemaColumnsAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieves all rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetAll(viewschemaColumnsDataSet dataSetFill)
		{
			// Rebound before filling so the read runs on the current transaction.
			m_viewschemaColumnsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_viewschemaColumnsAdapter.Fill(dataSetFill);
		}



		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="queryDefinition">An SQL Query that will restrict the results returned from the query executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Query-based reads also rebind first to stay within the current transaction.
			m_viewschemaColumnsAdapter.UseConnectionAndTransaction(DbConnection);
			// Only a query filter exists here, so any narrowing by column must go through a Query.
			return m_viewschemaColumnsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion	// Get Methods
	}
}
