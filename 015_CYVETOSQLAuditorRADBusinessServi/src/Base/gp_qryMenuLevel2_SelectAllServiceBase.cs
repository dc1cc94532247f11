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
	/// Provides business services for the gp_qryMenuLevel2_SelectAll table.
	/// </summary>
	public abstract partial class gp_qryMenuLevel2_SelectAllServiceBase : BusinessServiceObject
	{
		protected gp_qryMenuLevel2_SelectAllDataAdapter m_gp_qryMenuLevel2_SelectAllAdapter;
		/// <summary>
		/// Initializes a new instance of the gp_qryMenuLevel2_SelectAllServiceBase class.
		/// </summary>
		public gp_qryMenuLevel2_SelectAllServiceBase()
		{
			// The parameterless constructor opens a connection owned only by this instance,
			// separate from any other service's transaction.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Must follow the assignment above so the adapter receives the new connection rather
			// than an unset one.
			m_gp_qryMenuLevel2_SelectAllAdapter = new gp_qryMenuLevel2_SelectAllDataAdapter(DbConnection);
		}

		/// <summary>
		/// Initializes a new instance of the gp_qryMenuLevel2_SelectAllServiceBase class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public gp_qryMenuLevel2_SelectAllServiceBase(DatabaseConnection connection)
		{
			// Binding to the supplied connection lets this service join the caller's existing
			// transaction.
			UseConnectionAndTransaction(connection);

			// The adapter shares the caller's connection, keeping its work in the same unit as the
			// other services.
			m_gp_qryMenuLevel2_SelectAllAdapter = new gp_qryMenuLevel2_SelectAllDataAdapter(connection);
		}


		#region Type-Specific Members

		/// <summary>
		/// Calls CommonFactory.CreateDataObjectFactory in order to instantiate the factory.
		/// </summary>
		/// <returns>An instance of the database-independent DatabaseAccessObjectFactory.</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// All services go through the common factory, so the connections they create are of
			// one kind.
			return CommonFactory.CreateDataObjectFactory();
		}
		#endregion // Type-Specific Members

		#region Get Methods

		/// <summary>
		/// Updates a collection of rows in the data source.
		/// </summary>
		/// <param name="dataSetUpdate">A collection of rows to be updated in the data source.</param>
		/// <returns>The number of objects successfully updated in the data source.</returns>
		public virtual int UpdateDataSet(gp_qryMenuLevel2_SelectAllDataSet dataSetUpdate)
		{
			// Rebinding before each update uses whatever connection and transaction the service
			// holds at call time.
			m_gp_qryMenuLevel2_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns how many rows were written back; zero when nothing changed.
			return m_gp_qryMenuLevel2_SelectAllAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieves all rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetAll(gp_qryMenuLevel2_SelectAllDataSet dataSetFill)
		{
			// Rebound before filling for the same reason as on update.
			m_gp_qryMenuLevel2_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_qryMenuLevel2_SelectAllAdapter.Fill(dataSetFill);
		}



		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="MenuID">An SQL variable used to specify the rows to retrieve.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByMenuID(gp_qryMenuLevel2_SelectAllDataSet dataSetFill, int MenuID)
		{
			// Rebound before the filtered read so it runs within the current transaction.
			m_gp_qryMenuLevel2_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns only rows for the given MenuID; an unknown MenuID yields zero rows.
			return m_gp_qryMenuLevel2_SelectAllAdapter.FillByMenuID(dataSetFill, MenuID);
		}

		/// <summary>
		/// Retrieves a collection of rows from the data source.
		/// </summary>
		/// <param name="dataSetFill">DataSet where the data will be stored after the query is executed.</param>
		/// <param name="queryDefinition">An SQL Query that will restrict the results returned from the query executed.</param>
		/// <returns>The number of data rows retrieved from the database.</returns>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Keeps query-based reads on the current connection and transaction.
			m_gp_qryMenuLevel2_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// The untyped DataSet must already be shaped to accept what the adapter fills.
			return m_gp_qryMenuLevel2_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion	// Get Methods
	}
}
