using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <Summary>
	/// The Base Test Service 
	/// </Summary>
	public abstract partial class qryScriptRuleDataStartsWithSpaceServiceBase : BusinessServiceObject
	{
		protected qryScriptRuleDataStartsWithSpaceDataAdapter m_qryScriptRuleDataStartsWithSpaceAdapter;
		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		public qryScriptRuleDataStartsWithSpaceServiceBase():base()
		{
			// Without a supplied connection the service makes its own, so its work is isolated
			// from other services' transactions.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());

			// Instantiate the table adapter
			m_qryScriptRuleDataStartsWithSpaceAdapter = new qryScriptRuleDataStartsWithSpaceDataAdapter(DbConnection);
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public qryScriptRuleDataStartsWithSpaceServiceBase(DatabaseConnection connection):
			base()
		{
			// Using the caller's connection and transaction lets this service take part in a wider
			// unit of work; the adapter is created on that same connection.
			UseConnectionAndTransaction(connection);

			// Instantiate the table adapter
			m_qryScriptRuleDataStartsWithSpaceAdapter = new qryScriptRuleDataStartsWithSpaceDataAdapter(connection);
		}

		/// <Summary>
		/// Used to Instantiate the Data Access Objects Factory
		/// </Summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Use This to instantiate the Factory for the Data Access Objects
			return CommonFactory.CreateDataObjectFactory();
		}


		/// <Summary>
		/// Updates the database from this dataset.
		/// <param name="dataSetUpdate">The DataSet to update</param>
		/// </Summary>
		public virtual int UpdateDataSet(qryScriptRuleDataStartsWithSpaceDataSet dataSetUpdate)
		{
			// Set the connection for the adapter and update the dataset
			m_qryScriptRuleDataStartsWithSpaceAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Re-binding the adapter each time means a transaction opened on the service after
			// construction still applies to this update.
			return m_qryScriptRuleDataStartsWithSpaceAdapter.Update(dataSetUpdate);
		}


		/// <Summary>
		/// Fills the specified dataset.
		/// </Summary>
		/// <param name="dataSetFill">The dataset to be filled.</param>
		public virtual int GetAll(qryScriptRuleDataStartsWithSpaceDataSet dataSetFill)
		{
			// Set the connection for the adapter
			m_qryScriptRuleDataStartsWithSpaceAdapter.UseConnectionAndTransaction(this.DbConnection);
			// Re-binding before filling keeps reads on the service connection and current
			// transaction.
			return m_qryScriptRuleDataStartsWithSpaceAdapter.Fill(dataSetFill);
		}

		/// <Summary>
		/// Fills the dataset based on the supplied query definition.
		/// </Summary>
		/// <param name="dataSetFill">The Dataset to be filled.</param>
		/// <param name="queryDefinition">Fills dataset based on the supplied query definition</param>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, Query queryDefinition)
		{
			// Set the connection for the adapter and perform the query based fill and return dataset
			m_qryScriptRuleDataStartsWithSpaceAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The caller's DataSet must have tables compatible with the query definition's result,
			// since it is untyped here.
			return m_qryScriptRuleDataStartsWithSpaceAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
