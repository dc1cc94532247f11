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
	/// Provides business services for the viewschemaRules table.
	/// </summary>
	public abstract partial class viewschemaRulesServiceBase : BusinessServiceObject
	{
		protected viewschemaRulesDataAdapter m_viewschemaRulesAdapter;
		/// <summary>
		/// Initializes a new instance of the viewschemaRulesServiceBase class.
		/// </summary>
		public viewschemaRulesServiceBase()
		{
			// Without a supplied connection the service opens and owns its own, independent of
			// other services' transactions.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Assigned after DbConnection so the adapter gets the connection just opened.
			m_viewschemaRulesAdapter = new viewschemaRulesDataAdapter(DbConnection);
		}

		/// <summary>
		/// Initializes a new instance of the viewschemaRulesServiceBase class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public viewschemaRulesServiceBase(DatabaseConnection connection)
		{
			// Joining the supplied connection lets this service share the caller's transaction.
			UseConnectionAndTransaction(connection);

			// The adapter uses the caller's connection so its work lands in that same transaction.
			m_viewschemaRulesAdapter = new viewschemaRulesDataAdapter(connection);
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
		public virtual int UpdateDataSet(viewschemaRulesDataSet dataSetUpdate)
		{
			// Rebinding each call makes a connection or transaction changed after construction
			// take effect.
			m_viewschemaRulesAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the number of rows saved; zero if the data set holds no changes.
			return m_viewschemaRulesAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieves all rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetAll(viewschemaRulesDataSet dataSetFill)
		{
			// Rebound before filling for the same reason as on update.
			m_viewschemaRulesAdapter.UseConnectionAndTransaction(DbConnection);
			return m_viewschemaRulesAdapter.Fill(dataSetFill);
		}



		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="Name">An SQL variable used to specify the rows to retrieve.</param>
		/// <param name="Owner">An SQL variable used to specify the rows to retrieve.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByNameAndOwner(viewschemaRulesDataSet dataSetFill, string Name, string Owner)
		{
			// Rebound before the filtered read, as with the other methods.
			m_viewschemaRulesAdapter.UseConnectionAndTransaction(DbConnection);
			// Name and Owner are passed in the same order as the parameters; swapping the
			// arguments would filter on the wrong fields.
			return m_viewschemaRulesAdapter.FillByNameAndOwner(dataSetFill, Name, Owner);
		}

		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="queryDefinition">An SQL Query that will restrict the results returned from the query executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Keeps query-based reads within the current transaction.
			m_viewschemaRulesAdapter.UseConnectionAndTransaction(DbConnection);
			// The caller must supply a DataSet whose tables fit what the adapter fills.
			return m_viewschemaRulesAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion	// Get Methods
	}
}
