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
	/// Provides business services for the schemaUserDefinedFunctions table.
	/// </summary>
	public abstract partial class schemaUserDefinedFunctionsServiceBase : BusinessServiceObject
	{
		protected schemaUserDefinedFunctionsDataAdapter m_schemaUserDefinedFunctionsAdapter;
		/// <summary>
		/// Initializes a new instance of the schemaUserDefinedFunctionsServiceBase class.
		/// </summary>
		public schemaUserDefinedFunctionsServiceBase()
		{
			// The parameterless constructor opens and owns a connection, separate from any
			// transaction elsewhere.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Must follow the assignment above so the adapter gets the opened connection.
			m_schemaUserDefinedFunctionsAdapter = new schemaUserDefinedFunctionsDataAdapter(DbConnection);
		}

		/// <summary>
		/// Initializes a new instance of the schemaUserDefinedFunctionsServiceBase class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public schemaUserDefinedFunctionsServiceBase(DatabaseConnection connection)
		{
			// Binding to the supplied connection makes this service part of the caller's
			// transaction.
			UseConnectionAndTransaction(connection);

			// The adapter uses that same connection so its work shares the transaction.
			m_schemaUserDefinedFunctionsAdapter = new schemaUserDefinedFunctionsDataAdapter(connection);
		}


		#region Type-Specific Members

		/// <summary>
		/// Calls CommonFactory.CreateDataObjectFactory in order to instantiate the factory.
		/// </summary>
		/// <returns>An instance of the database-independent DatabaseAccessObjectFactory.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// The common factory gives every service the same kind of connection.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion // Type-Specific Members

		#region Get Methods

		/// <summary>
		/// Updates a collection of rows in the data source.
		/// </summary>
		/// <param name="dataSetUpdate">A collection of rows to be updated in the data source.</param>
		/// <returns>The number of objects successfully updated in the data source.</returns>
		public virtual int UpdateDataSet(schemaUserDefinedFunctionsDataSet dataSetUpdate)
		{
			// Rebinding each call uses the connection and transaction current at call time.
			m_schemaUserDefinedFunctionsAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the number of rows written back; zero when there are no changes.
			return m_schemaUserDefinedFunctionsAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieves all rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetAll(schemaUserDefinedFunctionsDataSet dataSetFill)
		{
			// Rebound before filling, for the same reason as on update.
			m_schemaUserDefinedFunctionsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaUserDefinedFunctionsAdapter.Fill(dataSetFill);
		}



		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="ID">An SQL variable used to specify the rows to retrieve.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByID(schemaUserDefinedFunctionsDataSet dataSetFill, int ID)
		{
			// Rebound before the filtered read, as in the other methods.
			m_schemaUserDefinedFunctionsAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the rows matching ID; an unknown ID fills nothing and returns zero.
			return m_schemaUserDefinedFunctionsAdapter.FillByID(dataSetFill, ID);
		}

		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="queryDefinition">An SQL Query that will restrict the results returned from the query executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Query-driven reads rebind first to stay in the current transaction.
			m_schemaUserDefinedFunctionsAdapter.UseConnectionAndTransaction(DbConnection);
			// The caller supplies an untyped DataSet that must fit the adapter's result.
			return m_schemaUserDefinedFunctionsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion	// Get Methods
	}
}
