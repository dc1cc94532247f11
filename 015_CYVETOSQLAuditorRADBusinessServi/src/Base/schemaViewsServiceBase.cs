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
	/// Base class BusinessServiceObject which defines business service operations for schemaViews table.
	/// </summary>
	public abstract partial class schemaViewsServiceBase : BusinessServiceObject  {
		protected schemaViewsDataAdapter m_schemaViewsAdapter;

		/// <summary>
		/// Opens a private connection through the factory from CreateDataObjectFactory, and the
		/// adapter is built on it.
		/// </summary>
		public schemaViewsServiceBase()
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_schemaViewsAdapter = new schemaViewsDataAdapter(DbConnection);
		}

		/// <summary>
		/// Pass an existing connection so this service joins the caller's connection and
		/// transaction.
		/// </summary>
		public schemaViewsServiceBase(DatabaseConnection connection)
		{
			// The connection is adopted before the adapter is built, so both use one connection.
			this.UseConnectionAndTransaction(connection);
			m_schemaViewsAdapter = new schemaViewsDataAdapter(connection);
		}

		/// <summary>
		/// Create the appropriate Data Object Factory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
				
		/// <summary>
		/// Adapter for updating schemaViews dataset.
		/// </summary>
		public virtual int UpdateDataSet(schemaViewsDataSet dataSetUpdate)
		{
			// Rebinds on every call so the adapter follows the service's current connection and
			// transaction.
			m_schemaViewsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaViewsAdapter.Update(dataSetUpdate);
		}		

		/// <summary>
		/// Adapter for the fill method.
		/// </summary>
		/// <param name="dataSetFill">schemaViewsDataSet to fill.</param>
		public virtual int GetAll(schemaViewsDataSet dataSetFill)
		{
			m_schemaViewsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaViewsAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Fill schemaViewsDataSet by Select statement.
		/// </summary>
		/// <param name="dataSetFill">schemaViewsDataSet to fill.</param>
		public virtual int GetByOwnerAndName(schemaViewsDataSet dataSetFill, string Owner, string Name)
		{
			// Both key values are passed through unchanged to the adapter.
			m_schemaViewsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaViewsAdapter.FillByOwnerAndName(dataSetFill, Owner, Name);
		}

		/// <summary>
		/// Fill the dataset by a query definition.
		/// </summary>
		/// <param name="dataSetFill">Dataset for the query</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The target is a plain DataSet, so the query decides the shape of the result.
			m_schemaViewsAdapter.UseConnectionAndTransaction(DbConnection);
			return m_schemaViewsAdapter.FillByQuery(dataSetFill,queryDefinition);
		}
	}
}
