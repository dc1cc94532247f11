/*
 * Fronts one data adapter with a service object that can update rows, fill all rows, or fill by a
 * Query. The adapter is tied to the service's connection in the constructor and again at the start
 * of every data method. Callers therefore get the service's current connection and transaction on
 * each call.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qryScriptRuleRowguidColumnHasIndexServiceBase : BusinessServiceObject
	{
		/// <summary>
		/// Built in a constructor on the same connection the service holds.
		/// </summary>
		protected qryScriptRuleRowguidColumnHasIndexDataAdapter m_qryScriptRuleRowguidColumnHasIndexAdapter;
		/// <summary>
		/// Each instance made this way gets its own new DatabaseConnection from DataObjectFactory,
		/// shared only with its own adapter.
		/// </summary>
		public qryScriptRuleRowguidColumnHasIndexServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qryScriptRuleRowguidColumnHasIndexAdapter = new qryScriptRuleRowguidColumnHasIndexDataAdapter(this.DbConnection);
		}

		public qryScriptRuleRowguidColumnHasIndexServiceBase(DatabaseConnection connection) : base()
		{
			this.UseConnectionAndTransaction(connection);
			m_qryScriptRuleRowguidColumnHasIndexAdapter = new qryScriptRuleRowguidColumnHasIndexDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// Pushes the DataSet's rows to the adapter's Update and returns its result. No rows are
		/// checked here first.
		/// </summary>
		public virtual int UpdateDataSet(qryScriptRuleRowguidColumnHasIndexDataSet dataSetUpdate)
		{
			m_qryScriptRuleRowguidColumnHasIndexAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryScriptRuleRowguidColumnHasIndexAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Passes the typed DataSet straight to the adapter's Fill after rebinding it.
		/// </summary>
		public virtual int GetAll(qryScriptRuleRowguidColumnHasIndexDataSet dataSetFill)
		{
			m_qryScriptRuleRowguidColumnHasIndexAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryScriptRuleRowguidColumnHasIndexAdapter.Fill(dataSetFill);
		}

		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_qryScriptRuleRowguidColumnHasIndexAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryScriptRuleRowguidColumnHasIndexAdapter.FillByQuery(dataSetFill, queryDefinition);
		}


	}
}
