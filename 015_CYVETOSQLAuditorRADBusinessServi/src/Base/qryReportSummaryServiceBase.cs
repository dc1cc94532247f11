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
	/// Provides business services for the qryReportSummary table.
	/// </summary>
	public abstract partial class qryReportSummaryServiceBase : BusinessServiceObject
	{
		protected qryReportSummaryDataAdapter m_qryReportSummaryAdapter;
		/// <summary>
		/// Initializes a new instance of the qryReportSummaryServiceBase class.
		/// </summary>
		public qryReportSummaryServiceBase()
		{
			// The parameterless constructor opens its own connection through the data object
			// factory, so this instance owns that connection and shares no transaction with other
			// services.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// The adapter is bound to the connection just created; it must be assigned after
			// DbConnection is set, or it would receive an unset connection.
			m_qryReportSummaryAdapter = new qryReportSummaryDataAdapter(DbConnection);
		}

		/// <summary>
		/// Initializes a new instance of the qryReportSummaryServiceBase class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public qryReportSummaryServiceBase(DatabaseConnection connection)
		{
			// Binding the service to the caller's connection first lets this service join whatever
			// transaction that connection carries, instead of starting separately.
			UseConnectionAndTransaction(connection);

			// The adapter gets the same caller's connection, so reads and saves run alongside the
			// other services sharing it.
			m_qryReportSummaryAdapter = new qryReportSummaryDataAdapter(connection);
		}


		#region Type-Specific Members

		/// <summary>
		/// Calls CommonFactory.CreateDataObjectFactory in order to instantiate the factory.
		/// </summary>
		/// <returns>An instance of the database-independent DatabaseAccessObjectFactory.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Every service uses the common factory, so all of them create the same kind of
			// connection.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion // Type-Specific Members

		#region Get Methods

		/// <summary>
		/// Updates a collection of rows in the data source.
		/// </summary>
		/// <param name="dataSetUpdate">A collection of rows to be updated in the data source.</param>
		/// <returns>The number of objects successfully updated in the data source.</returns>
		public virtual int UpdateDataSet(qryReportSummaryDataSet dataSetUpdate)
		{
			// Each call rebinds the adapter to the service's current connection, so a connection
			// or transaction changed after construction is still the one used.
			m_qryReportSummaryAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the number of rows the adapter wrote back; an unchanged data set returns
			// zero.
			return m_qryReportSummaryAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieves all rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetAll(qryReportSummaryDataSet dataSetFill)
		{
			// The adapter is rebound before every fill for the same reason as on update.
			m_qryReportSummaryAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qryReportSummaryAdapter.Fill(dataSetFill);
		}



		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="queryDefinition">An SQL Query that will restrict the results returned from the query executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Rebinding here keeps a query-based read inside the current transaction as well.
			m_qryReportSummaryAdapter.UseConnectionAndTransaction(DbConnection);
			// Takes an untyped DataSet, so the caller must supply tables that match what the
			// adapter fills.
			return m_qryReportSummaryAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion	// Get Methods
	}
}
