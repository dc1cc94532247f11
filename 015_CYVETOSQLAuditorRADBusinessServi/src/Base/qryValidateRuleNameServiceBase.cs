/*
 * Delegates fill, query fill and update of one dataset to a single adapter that shares the
 * service's connection. Constructors set up that shared connection. Each data method refreshes the
 * adapter's binding to it before doing any work.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	public abstract partial class qryValidateRuleNameServiceBase : BusinessServiceObject
	{
		protected qryValidateRuleNameDataAdapter m_qryValidateRuleNameAdapter;
		public qryValidateRuleNameServiceBase() : base()
		{
			this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
			m_qryValidateRuleNameAdapter = new qryValidateRuleNameDataAdapter(this.DbConnection);
		}

		/// <summary>
		/// For joining a caller's connection and transaction rather than opening a new one. The
		/// adapter is created on the same connection.
		/// </summary>
		public qryValidateRuleNameServiceBase(DatabaseConnection connection) : base()
		{
			this.UseConnectionAndTransaction(connection);
			m_qryValidateRuleNameAdapter = new qryValidateRuleNameDataAdapter(connection);
		}

		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <summary>
		/// The adapter is rebound before Update so the write runs on the connection and transaction
		/// the service holds at call time.
		/// </summary>
		public virtual int UpdateDataSet(qryValidateRuleNameDataSet dataSetUpdate)
		{
			m_qryValidateRuleNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryValidateRuleNameAdapter.Update(dataSetUpdate);
		}

		public virtual int GetAll(qryValidateRuleNameDataSet dataSetFill)
		{
			m_qryValidateRuleNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryValidateRuleNameAdapter.Fill(dataSetFill);
		}

		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			m_qryValidateRuleNameAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryValidateRuleNameAdapter.FillByQuery(dataSetFill, queryDefinition);
		}


	}
}
