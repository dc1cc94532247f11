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
	/// Base class BusinessServiceObject which defines business service operations for schemaDatabases table.
	/// </summary>
	public abstract partial class schemaDatabasesServiceBase : BusinessServiceObject  {
		protected schemaDatabasesDataAdapter m_schemaDatabasesAdapter;

		/// <summary>
		/// Creates a dedicated connection from the factory, and the adapter is built on the same
		/// connection.
		/// </summary>
		public schemaDatabasesServiceBase()
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_schemaDatabasesAdapter = new schemaDatabasesDataAdapter(DbConnection);
		}

		/// <summary>
		/// Use this constructor to share the caller's connection and transaction.
		/// </summary>
		public schemaDatabasesServiceBase(DatabaseConnection connection)
		{
			// The connection is adopted first, then the adapter is made on that same connection.
			this.UseConnectionAndTransaction(connection);
			m_schemaDatabasesAdapter = new schemaDatabasesDataAdapter(connection);
		}

		/// <summary>
		/// Create the appropriate Data Object Factory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
				
		/// <summary>
		/// Adapter for updating schemaDatabases dataset.
		/// </summary>
		public virtual int UpdateDataSet(schemaDatabasesDataSet dataSetUpdate)
		{
			// Rebinding before every operation keeps the adapter on the service's current
			// connection and transaction.
			m_schemaDatabasesAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaDatabasesAdapter.Update(dataSetUpdate);
		}		

		/// <summary>
		/// Adapter for the fill method.
		/// </summary>
		/// <param name="dataSetFill">schemaDatabasesDataSet to fill.</param>
		public virtual int GetAll(schemaDatabasesDataSet dataSetFill)
		{
			m_schemaDatabasesAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaDatabasesAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Fill schemaDatabasesDataSet by Select statement.
		/// </summary>
		/// <param name="dataSetFill">schemaDatabasesDataSet to fill.</param>
		public virtual int GetByDatabaseServerAndDatabaseName(schemaDatabasesDataSet dataSetFill, string DatabaseServer, string DatabaseName)
		{
			// The server and database name are passed through unchanged; this method adds no
			// checks.
			m_schemaDatabasesAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaDatabasesAdapter.FillByDatabaseServerAndDatabaseName(dataSetFill, DatabaseServer, DatabaseName);
		}

		/// <summary>
		/// Fill the dataset by a query definition.
		/// </summary>
		/// <param name="dataSetFill">Dataset for the query</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Because the target is a plain DataSet, the query decides what gets filled.
			m_schemaDatabasesAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaDatabasesAdapter.FillByQuery(dataSetFill,queryDefinition);
		}
	}
}
