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
	/// Provides business services for the schemaTables table.
	/// </summary>
	public abstract partial class schemaTablesServiceBase : BusinessServiceObject
	{
		protected schemaTablesDataAdapter m_schemaTablesAdapter;
		/// <summary>
		/// Initializes a new instance of the schemaTablesServiceBase class.
		/// </summary>
		public schemaTablesServiceBase()
		{
			// The parameterless constructor opens a connection owned by this instance, outside any
			// shared transaction.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Assigned after DbConnection so the adapter receives the new connection rather than
			// an unset one.
			m_schemaTablesAdapter = new schemaTablesDataAdapter(DbConnection);
		}

		/// <summary>
		/// Initializes a new instance of the schemaTablesServiceBase class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public schemaTablesServiceBase(DatabaseConnection connection)
		{
			// Binding to the caller's connection lets this service join its transaction.
			UseConnectionAndTransaction(connection);

			// The adapter shares that connection, so reads and saves happen in the same
			// transaction.
			m_schemaTablesAdapter = new schemaTablesDataAdapter(connection);
		}


		#region Type-Specific Members

		/// <summary>
		/// Calls CommonFactory.CreateDataObjectFactory in order to instantiate the factory.
		/// </summary>
		/// <returns>An instance of the database-independent DatabaseAccessObjectFactory.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// The common factory keeps every service on the same kind of connection.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion // Type-Specific Members

		#region Get Methods

		/// <summary>
		/// Updates a collection of rows in the data source.
		/// </summary>
		/// <param name="dataSetUpdate">A collection of rows to be updated in the data source.</param>
		/// <returns>The number of objects successfully updated in the data source.</returns>
		public virtual int UpdateDataSet(schemaTablesDataSet dataSetUpdate)
		{
			// Rebinding on every call applies a connection or transaction set after construction.
			m_schemaTablesAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns how many rows were saved; zero if none changed.
			return m_schemaTablesAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieves all rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetAll(schemaTablesDataSet dataSetFill)
		{
			// Rebound before filling for the same reason as on update.
			m_schemaTablesAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaTablesAdapter.Fill(dataSetFill);
		}



		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="Owner">An SQL variable used to specify the rows to retrieve.</param>
		/// <param name="Name">An SQL variable used to specify the rows to retrieve.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByOwnerAndName(schemaTablesDataSet dataSetFill, string Owner, string Name)
		{
			// Rebound before the filtered read, as in the other methods.
			m_schemaTablesAdapter.UseConnectionAndTransaction(DbConnection);
			// Owner comes before Name here, the reverse of the rules service; passing them in the
			// wrong order filters on the wrong fields.
			return m_schemaTablesAdapter.FillByOwnerAndName(dataSetFill, Owner, Name);
		}

		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="queryDefinition">An SQL Query that will restrict the results returned from the query executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Query reads rebind first to stay on the current transaction.
			m_schemaTablesAdapter.UseConnectionAndTransaction(DbConnection);
			// The untyped DataSet must match what the adapter fills.
			return m_schemaTablesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion	// Get Methods
	}
}
