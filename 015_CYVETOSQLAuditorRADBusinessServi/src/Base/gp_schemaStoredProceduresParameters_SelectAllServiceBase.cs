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
	/// Provides business services for the gp_schemaStoredProceduresParameters_SelectAll table.
	/// </summary>
	public abstract partial class gp_schemaStoredProceduresParameters_SelectAllServiceBase : BusinessServiceObject
	{
		protected gp_schemaStoredProceduresParameters_SelectAllDataAdapter m_gp_schemaStoredProceduresParameters_SelectAllAdapter;
		/// <summary>
		/// Initializes a new instance of the gp_schemaStoredProceduresParameters_SelectAllServiceBase class.
		/// </summary>
		public gp_schemaStoredProceduresParameters_SelectAllServiceBase()
		{
			// The parameterless constructor opens its own connection through the data object
			// factory, so this instance owns it and joins no transaction held by other services.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// The adapter must be built after DbConnection is assigned, or it would be handed an
			// unset connection.
			m_gp_schemaStoredProceduresParameters_SelectAllAdapter = new gp_schemaStoredProceduresParameters_SelectAllDataAdapter(DbConnection);
		}

		/// <summary>
		/// Initializes a new instance of the gp_schemaStoredProceduresParameters_SelectAllServiceBase class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public gp_schemaStoredProceduresParameters_SelectAllServiceBase(DatabaseConnection connection)
		{
			// Binding to the caller's connection lets this service take part in the transaction
			// already running on that connection.
			UseConnectionAndTransaction(connection);

			// The adapter receives the same caller connection, so its reads and writes run
			// alongside the other services sharing it.
			m_gp_schemaStoredProceduresParameters_SelectAllAdapter = new gp_schemaStoredProceduresParameters_SelectAllDataAdapter(connection);
		}


		#region Type-Specific Members

		/// <summary>
		/// Calls CommonFactory.CreateDataObjectFactory in order to instantiate the factory.
		/// </summary>
		/// <returns>An instance of the database-independent DatabaseAccessObjectFactory.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Uses the common factory, so this service creates the same kind of connection as the
			// other services.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion // Type-Specific Members

		#region Get Methods

		/// <summary>
		/// Updates a collection of rows in the data source.
		/// </summary>
		/// <param name="dataSetUpdate">A collection of rows to be updated in the data source.</param>
		/// <returns>The number of objects successfully updated in the data source.</returns>
		public virtual int UpdateDataSet(gp_schemaStoredProceduresParameters_SelectAllDataSet dataSetUpdate)
		{
			// Rebinding on every call picks up any connection or transaction set on the service
			// after construction.
			m_gp_schemaStoredProceduresParameters_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the count of rows written; a data set without changes yields zero.
			return m_gp_schemaStoredProceduresParameters_SelectAllAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieves all rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetAll(gp_schemaStoredProceduresParameters_SelectAllDataSet dataSetFill)
		{
			// Rebound before filling so the read sees the current transaction's uncommitted work.
			m_gp_schemaStoredProceduresParameters_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_schemaStoredProceduresParameters_SelectAllAdapter.Fill(dataSetFill);
		}



		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="ID">An SQL variable used to specify the rows to retrieve.</param>
		/// <param name="ParameterName">An SQL variable used to specify the rows to retrieve.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByIDAndParameterName(gp_schemaStoredProceduresParameters_SelectAllDataSet dataSetFill, int ID, string ParameterName)
		{
			// Rebound before the filtered read, as with the other methods.
			m_gp_schemaStoredProceduresParameters_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Both ID and ParameterName are passed to the adapter together; rows must match the
			// pair, and a pair that matches nothing returns zero.
			return m_gp_schemaStoredProceduresParameters_SelectAllAdapter.FillByIDAndParameterName(dataSetFill, ID, ParameterName);
		}

		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="queryDefinition">An SQL Query that will restrict the results returned from the query executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Rebinding keeps a query-driven read on the current connection and transaction.
			m_gp_schemaStoredProceduresParameters_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// The DataSet is untyped here, so the caller is responsible for supplying a compatible
			// schema.
			return m_gp_schemaStoredProceduresParameters_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion	// Get Methods
	}
}
