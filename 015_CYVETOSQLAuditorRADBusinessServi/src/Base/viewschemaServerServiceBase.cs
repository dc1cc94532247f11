using System;
using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <summary>
	/// Base class BusinessServiceObject which defines business service operations for viewschemaServer table.
	/// </summary>
	public abstract partial class viewschemaServerServiceBase : BusinessServiceObject  {
		protected viewschemaServerDataAdapter m_viewschemaServerAdapter;

		/// <summary>
		/// Builds its own connection from the factory returned by CreateDataObjectFactory, so every
		/// service made this way holds a connection that it does not share.
		/// </summary>
		public viewschemaServerServiceBase()
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			// The adapter takes the same DbConnection, so its fills and updates run over this
			// service's connection.
			m_viewschemaServerAdapter = new viewschemaServerDataAdapter(DbConnection);
		}

		/// <summary>
		/// Use this constructor to let several services share one connection and its transaction.
		/// </summary>
		public viewschemaServerServiceBase(DatabaseConnection connection)
		{
			// The service adopts the caller's connection and transaction, and the adapter below is
			// built on that same connection.
			this.UseConnectionAndTransaction(connection);
			m_viewschemaServerAdapter = new viewschemaServerDataAdapter(connection);
		}

		/// <summary>
		/// Create the appropriate Data Object Factory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
				
		/// <summary>
		/// Adapter for updating viewschemaServer dataset.
		/// </summary>
		public virtual int UpdateDataSet(viewschemaServerDataSet dataSetUpdate)
		{
			// Rebinding before each call keeps the adapter on the connection and transaction the
			// service holds at that moment, even if DbConnection has changed since construction.
			m_viewschemaServerAdapter.UseConnectionAndTransaction(DbConnection);
			return m_viewschemaServerAdapter.Update(dataSetUpdate);
		}		

		/// <summary>
		/// Adapter for the fill method.
		/// </summary>
		/// <param name="dataSetFill">viewschemaServerDataSet to fill.</param>
		public virtual int GetAll(viewschemaServerDataSet dataSetFill)
		{
			m_viewschemaServerAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the count that the adapter's Fill reports.
			return m_viewschemaServerAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Fill viewschemaServerDataSet by Select statement.
		/// </summary>
		/// <param name="dataSetFill">viewschemaServerDataSet to fill.</param>
		public virtual int GetByServerName(viewschemaServerDataSet dataSetFill, string ServerName)
		{
			m_viewschemaServerAdapter.UseConnectionAndTransaction(DbConnection);
			return m_viewschemaServerAdapter.FillByServerName(dataSetFill, ServerName);
		}

		/// <summary>
		/// Fill the dataset by a query definition.
		/// </summary>
		/// <param name="dataSetFill">Dataset for the query</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// GetByQuery takes a plain DataSet, so the caller chooses the target.
			m_viewschemaServerAdapter.UseConnectionAndTransaction(DbConnection);
			return m_viewschemaServerAdapter.FillByQuery(dataSetFill,queryDefinition);
		}
	}
}
