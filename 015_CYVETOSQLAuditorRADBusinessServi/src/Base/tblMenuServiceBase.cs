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
	/// Provides business services for the tblMenu table.
	/// </summary>
	public abstract partial class tblMenuServiceBase : BusinessServiceObject
	{
		protected tblMenuDataAdapter m_tblMenuAdapter;
		/// <summary>
		/// Initializes a new instance of the tblMenuServiceBase class.
		/// </summary>
		public tblMenuServiceBase()
		{
			// The parameterless constructor opens a connection owned only by this instance, apart
			// from other services' transactions.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Assigned after DbConnection so the adapter receives the live connection.
			m_tblMenuAdapter = new tblMenuDataAdapter(DbConnection);
		}

		/// <summary>
		/// Initializes a new instance of the tblMenuServiceBase class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public tblMenuServiceBase(DatabaseConnection connection)
		{
			// Using the caller's connection lets menu changes commit or roll back together with
			// other services' work.
			UseConnectionAndTransaction(connection);

			// The adapter is built on that same connection so it shares the transaction.
			m_tblMenuAdapter = new tblMenuDataAdapter(connection);
		}


		#region Type-Specific Members

		/// <summary>
		/// Calls CommonFactory.CreateDataObjectFactory in order to instantiate the factory.
		/// </summary>
		/// <returns>An instance of the database-independent DatabaseAccessObjectFactory.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Uses the common factory, as every service does, so connections are of one kind.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion // Type-Specific Members

		#region Get Methods

		/// <summary>
		/// Updates a collection of rows in the data source.
		/// </summary>
		/// <param name="dataSetUpdate">A collection of rows to be updated in the data source.</param>
		/// <returns>The number of objects successfully updated in the data source.</returns>
		public virtual int UpdateDataSet(tblMenuDataSet dataSetUpdate)
		{
			// Rebinding each call picks up a connection or transaction set after construction.
			m_tblMenuAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the number of rows saved; zero if nothing changed.
			return m_tblMenuAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieves all rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetAll(tblMenuDataSet dataSetFill)
		{
			// Rebound before filling for the same reason as on update.
			m_tblMenuAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblMenuAdapter.Fill(dataSetFill);
		}



		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="MenuID">An SQL variable used to specify the rows to retrieve.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByMenuID(tblMenuDataSet dataSetFill, int MenuID)
		{
			// Rebound before the filtered read so it runs in the current transaction.
			m_tblMenuAdapter.UseConnectionAndTransaction(DbConnection);
			// Fills only rows for the given MenuID; an id with no match returns zero.
			return m_tblMenuAdapter.FillByMenuID(dataSetFill, MenuID);
		}

		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="queryDefinition">An SQL Query that will restrict the results returned from the query executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Query reads also rebind first to use the current transaction.
			m_tblMenuAdapter.UseConnectionAndTransaction(DbConnection);
			// The untyped DataSet must be compatible with the adapter's result.
			return m_tblMenuAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion	// Get Methods
	}
}
