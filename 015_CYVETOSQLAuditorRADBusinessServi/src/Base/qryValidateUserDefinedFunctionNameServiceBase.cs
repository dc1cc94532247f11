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
	/// Provides business services for the qryValidateUserDefinedFunctionName table.
	/// </summary>
	public abstract partial class qryValidateUserDefinedFunctionNameServiceBase : BusinessServiceObject
	{
		protected qryValidateUserDefinedFunctionNameDataAdapter m_qryValidateUserDefinedFunctionNameAdapter;
		/// <summary>
		/// Initializes a new instance of the qryValidateUserDefinedFunctionNameServiceBase class.
		/// </summary>
		public qryValidateUserDefinedFunctionNameServiceBase()
		{
			// The parameterless constructor opens a connection owned only by this instance,
			// outside other services' transactions.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Must follow the assignment above so the adapter receives the opened connection.
			m_qryValidateUserDefinedFunctionNameAdapter = new qryValidateUserDefinedFunctionNameDataAdapter(DbConnection);
		}

		/// <summary>
		/// Initializes a new instance of the qryValidateUserDefinedFunctionNameServiceBase class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public qryValidateUserDefinedFunctionNameServiceBase(DatabaseConnection connection)
		{
			// Binding to the supplied connection puts this service in the caller's transaction.
			UseConnectionAndTransaction(connection);

			// The adapter uses that same connection, so its work shares the transaction.
			m_qryValidateUserDefinedFunctionNameAdapter = new qryValidateUserDefinedFunctionNameDataAdapter(connection);
		}


		#region Type-Specific Members

		/// <summary>
		/// Calls CommonFactory.CreateDataObjectFactory in order to instantiate the factory.
		/// </summary>
		/// <returns>An instance of the database-independent DatabaseAccessObjectFactory.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Uses the common factory like every service, giving one kind of connection
			// throughout.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion // Type-Specific Members

		#region Get Methods

		/// <summary>
		/// Updates a collection of rows in the data source.
		/// </summary>
		/// <param name="dataSetUpdate">A collection of rows to be updated in the data source.</param>
		/// <returns>The number of objects successfully updated in the data source.</returns>
		public virtual int UpdateDataSet(qryValidateUserDefinedFunctionNameDataSet dataSetUpdate)
		{
			// Rebinding per call uses whichever connection and transaction the service holds now.
			m_qryValidateUserDefinedFunctionNameAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the number of rows written; zero when nothing is pending.
			return m_qryValidateUserDefinedFunctionNameAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieves all rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetAll(qryValidateUserDefinedFunctionNameDataSet dataSetFill)
		{
			// Rebound before filling for the same reason as on update.
			m_qryValidateUserDefinedFunctionNameAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qryValidateUserDefinedFunctionNameAdapter.Fill(dataSetFill);
		}



		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="queryDefinition">An SQL Query that will restrict the results returned from the query executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Query reads rebind first to stay within the current transaction.
			m_qryValidateUserDefinedFunctionNameAdapter.UseConnectionAndTransaction(DbConnection);
			// With no keyed lookup here, any narrowing of results must be expressed as a Query.
			return m_qryValidateUserDefinedFunctionNameAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion	// Get Methods
	}
}
