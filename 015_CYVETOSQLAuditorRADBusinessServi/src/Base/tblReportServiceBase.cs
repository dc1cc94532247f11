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
	/// Base class BusinessServiceObject which defines business service operations for tblReport table.
	/// </summary>
	public abstract partial class tblReportServiceBase : BusinessServiceObject  {
		protected tblReportDataAdapter m_tblReportAdapter;

		/// <summary>
		/// Creates a private connection from the factory, and the adapter shares that connection.
		/// </summary>
		public tblReportServiceBase()
		{
			DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_tblReportAdapter = new tblReportDataAdapter(DbConnection);
		}

		/// <summary>
		/// Adopts a caller-supplied connection and transaction so this service can join work begun
		/// elsewhere.
		/// </summary>
		public tblReportServiceBase(DatabaseConnection connection)
		{
			// The connection is adopted first, then the adapter is built on it.
			this.UseConnectionAndTransaction(connection);
			m_tblReportAdapter = new tblReportDataAdapter(connection);
		}

		/// <summary>
		/// Create the appropriate Data Object Factory.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
				
		/// <summary>
		/// Adapter for updating tblReport dataset.
		/// </summary>
		public virtual int UpdateDataSet(tblReportDataSet dataSetUpdate)
		{
			// Rebinding before each update keeps the write inside the service's current
			// transaction.
			m_tblReportAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReportAdapter.Update(dataSetUpdate);
		}		

		/// <summary>
		/// Adapter for the fill method.
		/// </summary>
		/// <param name="dataSetFill">tblReportDataSet to fill.</param>
		public virtual int GetAll(tblReportDataSet dataSetFill)
		{
			// Rebinds before filling, as every operation here does.
			m_tblReportAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReportAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Fill tblReportDataSet by Select statement.
		/// </summary>
		/// <param name="dataSetFill">tblReportDataSet to fill.</param>
		public virtual int GetByReportItemID(tblReportDataSet dataSetFill, int ReportItemID)
		{
			// Looks up by the int ReportItemID.
			m_tblReportAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReportAdapter.FillByReportItemID(dataSetFill, ReportItemID);
		}

		/// <summary>
		/// Fill tblReportDataSet by Select statement.
		/// </summary>
		/// <param name="dataSetFill">tblReportDataSet to fill.</param>
		public virtual int GetByCategoryID(tblReportDataSet dataSetFill, int CategoryID)
		{
			// CategoryID is an int key, like ReportItemID.
			m_tblReportAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReportAdapter.FillByCategoryID(dataSetFill, CategoryID);
		}

		/// <summary>
		/// Fill tblReportDataSet by Select statement.
		/// </summary>
		/// <param name="dataSetFill">tblReportDataSet to fill.</param>
		public virtual int GetByRuleID(tblReportDataSet dataSetFill, string RuleID)
		{
			// RuleID is a string key, unlike the two int lookups above.
			m_tblReportAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReportAdapter.FillByRuleID(dataSetFill, RuleID);
		}

		/// <summary>
		/// Fill the dataset by a query definition.
		/// </summary>
		/// <param name="dataSetFill">Dataset for the query</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// The target is a plain DataSet, so the result takes the shape the query defines.
			m_tblReportAdapter.UseConnectionAndTransaction(DbConnection);
			return m_tblReportAdapter.FillByQuery(dataSetFill,queryDefinition);
		}
	}
}
