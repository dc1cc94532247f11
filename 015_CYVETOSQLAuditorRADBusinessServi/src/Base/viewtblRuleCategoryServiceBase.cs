using System.Data;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;


namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	/// <summary>
	/// This service is used to create, read, update and delete records in the
	/// viewtblRuleCategory table.
	/// </summary>
	public abstract partial class viewtblRuleCategoryServiceBase : global::RAD.AppFramework.BusinessServiceObject
	{
  protected viewtblRuleCategoryDataAdapter m_viewtblRuleCategoryAdapter;
  #region Constructors
		/// <summary>
		/// Default Constructor.
		/// </summary>
		public viewtblRuleCategoryServiceBase() : base() 
		{
			// The default constructor builds its own connection through the factory, so this
			// service does not share a transaction with any other service.
			base.DbConnection = new DatabaseConnection(base.DataObjectFactory.CreateConnection());
			// The adapter is handed the same connection so every call below runs on the connection
			// this service owns.
			m_viewtblRuleCategoryAdapter = new viewtblRuleCategoryDataAdapter(base.DbConnection);
		}

		/// <summary>
		/// This constructor allows the service to participate within a transaction.
		/// </summary>
		/// <param name="connection"> Database connection object.</param>
		public viewtblRuleCategoryServiceBase(DatabaseConnection connection) : base() 
		{
			// The caller's connection and any transaction it holds are adopted here, so work done
			// by this service commits or rolls back with the caller's work.
			base.UseConnectionAndTransaction(connection);
			// The adapter is built on the caller's connection rather than a new one, keeping its
			// commands inside the shared transaction.
			m_viewtblRuleCategoryAdapter = new viewtblRuleCategoryDataAdapter(connection);
		}
  #endregion


  #region Override CreateDataObjectFactory Method
		/// <summary>
		/// Every service takes its data object factory from CommonFactory, so all services build
		/// connections the same way.
		/// </summary>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
		}
  #endregion


  #region Public Methods

		/// <summary>
		/// Perform Insert/Update/Deletes and commit changes to the database.
		/// </summary>
		/// <param name="dataSetUpdate">The viewtblRuleCategory Dataset that contains inserts, updates and/or deleted records.</param>
		/// <returns>Returns number of rows affected.</returns>
		public virtual int UpdateDataSet(viewtblRuleCategoryDataSet dataSetUpdate)
		{
			// The adapter is re-pointed at the service connection before each call, so a
			// transaction begun on that connection after construction is still used.
			m_viewtblRuleCategoryAdapter.UseConnectionAndTransaction(base.DbConnection);
			return m_viewtblRuleCategoryAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Perform Select Returns viewtblRuleCategory records.
		/// </summary>
		/// <param name="dataSetFill">A viewtblRuleCategoryDataSet object to retrieve all the records.</param>
		/// <returns>Returns number of rows affected.</returns>
		public virtual int GetAll(viewtblRuleCategoryDataSet dataSetFill)
		{
			// Re-bound on each call for the same reason as in UpdateDataSet.
			m_viewtblRuleCategoryAdapter.UseConnectionAndTransaction(base.DbConnection);
			return m_viewtblRuleCategoryAdapter.Fill(dataSetFill);
		}
  #endregion


  #region Getter Methods
		/// <summary>
		/// A Select Record statement which Returns viewtblRuleCategory Records that match the supplied criteria.
		/// </summary>
		/// <param name="dataSetFill">A viewtblRuleCategoryDataSet object to retrieve the record.</param>
		/// <param name="CategoryID">CategoryID Value.</param>
		/// <returns>Returns number of rows affected.</returns>
		public virtual int GetByCategoryID(viewtblRuleCategoryDataSet dataSetFill, int CategoryID)
		{
			// CategoryID is an integer key passed straight to the adapter.
			m_viewtblRuleCategoryAdapter.UseConnectionAndTransaction(base.DbConnection);
			return m_viewtblRuleCategoryAdapter.FillByCategoryID(dataSetFill, CategoryID);
		}
  #endregion


  #region ExecuteQuery Method
		/// <summary>
		/// Executes a query object against the database and fills a Dataset object with the requested records.
		/// </summary>
		/// <param name="dataSetFill">A Dataset object to retrieve the records.</param>
		/// <param name="queryDefinition">A Query object that is to be executed.</param>
		/// <returns>Returns number of rows affected.</returns>
		public virtual int GetByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			// The query object runs on the service connection and transaction, like the typed
			// getters.
			m_viewtblRuleCategoryAdapter.UseConnectionAndTransaction(base.DbConnection);
			return m_viewtblRuleCategoryAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
  #endregion
	}
}
