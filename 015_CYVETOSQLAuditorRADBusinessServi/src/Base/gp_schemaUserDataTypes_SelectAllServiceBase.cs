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
	/// Base class BusinessServiceObject which defines business service operations for gp_schemaUserDataTypes_SelectAll table.
	/// </summary>
	public abstract partial class gp_schemaUserDataTypes_SelectAllServiceBase : BusinessServiceObject  {
		protected gp_schemaUserDataTypes_SelectAllDataAdapter m_gp_schemaUserDataTypes_SelectAllAdapter;

		/// <summary>
		/// Creates a private connection through the factory, and the adapter is built on that
		/// connection so that fills and updates use it.
		/// </summary>
		public gp_schemaUserDataTypes_SelectAllServiceBase()
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_gp_schemaUserDataTypes_SelectAllAdapter = new gp_schemaUserDataTypes_SelectAllDataAdapter(DbConnection);
		}

		/// <summary>
		/// Adopts the caller's connection and transaction, so work done here commits or rolls back
		/// together with the caller's.
		/// </summary>
		public gp_schemaUserDataTypes_SelectAllServiceBase(DatabaseConnection connection)
		{
			// The connection is adopted before the adapter is built, so the service and the
			// adapter share it.
			this.UseConnectionAndTransaction(connection);
			m_gp_schemaUserDataTypes_SelectAllAdapter = new gp_schemaUserDataTypes_SelectAllDataAdapter(connection);
		}

		/// <summary>
		/// Create the appropriate Data Object Factory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
				
		/// <summary>
		/// Adapter for updating gp_schemaUserDataTypes_SelectAll dataset.
		/// </summary>
		public virtual int UpdateDataSet(gp_schemaUserDataTypes_SelectAllDataSet dataSetUpdate)
		{
			// Rebinding before each update keeps the write in whatever transaction the service
			// holds at the moment of the call.
			m_gp_schemaUserDataTypes_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_schemaUserDataTypes_SelectAllAdapter.Update(dataSetUpdate);
		}		

		/// <summary>
		/// Adapter for the fill method.
		/// </summary>
		/// <param name="dataSetFill">gp_schemaUserDataTypes_SelectAllDataSet to fill.</param>
		public virtual int GetAll(gp_schemaUserDataTypes_SelectAllDataSet dataSetFill)
		{
			// Rebinds before filling so that reads see the same transaction as writes.
			m_gp_schemaUserDataTypes_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_schemaUserDataTypes_SelectAllAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Fill gp_schemaUserDataTypes_SelectAllDataSet by Select statement.
		/// </summary>
		/// <param name="dataSetFill">gp_schemaUserDataTypes_SelectAllDataSet to fill.</param>
		public virtual int GetByOwnerAndName(gp_schemaUserDataTypes_SelectAllDataSet dataSetFill, string Owner, string Name)
		{
			// The owner and name are passed through unchanged; this method does not check them for
			// null or empty.
			m_gp_schemaUserDataTypes_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_schemaUserDataTypes_SelectAllAdapter.FillByOwnerAndName(dataSetFill, Owner, Name);
		}

		/// <summary>
		/// Fill the dataset by a query definition.
		/// </summary>
		/// <param name="dataSetFill">Dataset for the query</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The result goes into a plain DataSet, so its shape follows the query definition.
			m_gp_schemaUserDataTypes_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_schemaUserDataTypes_SelectAllAdapter.FillByQuery(dataSetFill,queryDefinition);
		}
	}
}
