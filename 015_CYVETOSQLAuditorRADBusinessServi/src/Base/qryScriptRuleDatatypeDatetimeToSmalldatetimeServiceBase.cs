/*
 * Gives callers one service object for loading and saving a dataset through a matching adapter.
 * Rows can be loaded all at once, by a single integer ReportItemID, or by a Query definition. Each
 * method rebinds the adapter to the service's current DbConnection first, so the connection and
 * transaction in use are whatever the service holds at call time. Results from the adapter are
 * returned unchanged, and no method here validates its arguments.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qryScriptRuleDatatypeDatetimeToSmalldatetimeServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Adapter shared by all four data methods, created once per service instance in a
		/// constructor.
		/// </summary>
		protected qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapter m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter;
		/// <summary>
		/// Opens nothing itself beyond building a DatabaseConnection from DataObjectFactory's
		/// connection and giving it to the new adapter.
		/// </summary>
		public qryScriptRuleDatatypeDatetimeToSmalldatetimeServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter = new qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapter(this.DbConnection);
		}

		public qryScriptRuleDatatypeDatetimeToSmalldatetimeServiceBase(DatabaseConnection connection) : base()
		{
			this.UseConnectionAndTransaction(connection);
			m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter = new qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// Rebinding before Update keeps the write on the service's current connection and
		/// transaction.
		/// </summary>
		public virtual int UpdateDataSet(qryScriptRuleDatatypeDatetimeToSmalldatetimeDataSet dataSetUpdate)
		{
			m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter.Update(dataSetUpdate);
		}

		public virtual int GetAll(qryScriptRuleDatatypeDatetimeToSmalldatetimeDataSet dataSetFill)
		{
			m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Filters the fill by the given ReportItemID; the value goes to FillByReportItemID
		/// unchanged, with no range check here. As with the other fills, the target is the typed
		/// DataSet, and the adapter's result is returned as is.
		/// </summary>
		public virtual int GetByReportItemID(qryScriptRuleDatatypeDatetimeToSmalldatetimeDataSet dataSetFill, System.Int32 ReportItemID)
		{
			m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter.FillByReportItemID(dataSetFill, ReportItemID);
		}

		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryScriptRuleDatatypeDatetimeToSmalldatetimeAdapter.FillByQuery(dataSetFill, queryDefinition);
		}


	}
}
