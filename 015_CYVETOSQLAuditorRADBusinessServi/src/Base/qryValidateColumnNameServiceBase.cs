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
	/// Base class BusinessServiceObject which defines business service operations for qryValidateColumnName table.
	/// </summary>
	public abstract partial class qryValidateColumnNameServiceBase : BusinessServiceObject  {
		protected qryValidateColumnNameDataAdapter m_qryValidateColumnNameAdapter;

		/// <summary>
		/// Creates a private connection from the factory and builds the adapter on it. This service
		/// has no keyed lookup, only GetAll and GetByQuery.
		/// </summary>
		public qryValidateColumnNameServiceBase()
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qryValidateColumnNameAdapter = new qryValidateColumnNameDataAdapter(DbConnection);
		}

		/// <summary>
		/// Adopts the caller's connection and transaction so this service can work inside them.
		/// </summary>
		public qryValidateColumnNameServiceBase(DatabaseConnection connection)
		{
			// The connection is adopted first, and the adapter is then built on that same
			// connection.
			this.UseConnectionAndTransaction(connection);
			m_qryValidateColumnNameAdapter = new qryValidateColumnNameDataAdapter(connection);
		}

		/// <summary>
		/// Create the appropriate Data Object Factory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
				
		/// <summary>
		/// Adapter for updating qryValidateColumnName dataset.
		/// </summary>
		public virtual int UpdateDataSet(qryValidateColumnNameDataSet dataSetUpdate)
		{
			// Rebinding before the update keeps it in the service's current transaction.
			m_qryValidateColumnNameAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qryValidateColumnNameAdapter.Update(dataSetUpdate);
		}		

		/// <summary>
		/// Adapter for the fill method.
		/// </summary>
		/// <param name="dataSetFill">qryValidateColumnNameDataSet to fill.</param>
		public virtual int GetAll(qryValidateColumnNameDataSet dataSetFill)
		{
			// Rebinds before filling, just as in the other operations.
			m_qryValidateColumnNameAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qryValidateColumnNameAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Fill the dataset by a query definition.
		/// </summary>
		/// <param name="dataSetFill">Dataset for the query</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// With no keyed lookup available, all filtering goes through the query definition.
			m_qryValidateColumnNameAdapter.UseConnectionAndTransaction(DbConnection);
			return m_qryValidateColumnNameAdapter.FillByQuery(dataSetFill,queryDefinition);
		}
	}
}
