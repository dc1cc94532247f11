#region GENERATED CODE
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
    // Service Object generated from tblRuleSQL
    public abstract partial class tblRuleSQLServiceBase : BusinessServiceObject
    {
        protected tblRuleSQLDataAdapter m_tblRuleSQLAdapter;
        #region constructor logic
        /// <summary>
        /// Default path: the service owns a connection made from the factory, and the adapter
        /// shares it.
        /// </summary>
        public tblRuleSQLServiceBase()
        {
            // Create a Database specified in .config file
            this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
            m_tblRuleSQLAdapter = new tblRuleSQLDataAdapter(this.DbConnection);
        }

        /// <summary>
        /// The caller's connection and transaction are adopted, so saves made here join the
        /// caller's unit of work.
        /// </summary>
        public tblRuleSQLServiceBase(DatabaseConnection connection)
        {
            // This must run before the adapter is created, so that DbConnection is set before any
            // rebinding.
            this.UseConnectionAndTransaction(connection);
            m_tblRuleSQLAdapter = new tblRuleSQLDataAdapter(connection);
        }

        /// <summary>
        /// The base constructor reads DataObjectFactory, so this override picks the provider used
        /// by the default path.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region Public Methods

        public virtual int UpdateDataSet(tblRuleSQLDataSet dataSetUpdate)
        {
            // The adapter is rebound before each call so that saves use the current transaction.
            m_tblRuleSQLAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_tblRuleSQLAdapter.Update(dataSetUpdate);
        }
        #region SelectAll Methods

        /// <summary>
        /// Gets all rows from tblRuleSQL
        /// </summary>
        /// <param name="dataSetFill">A strongly-typed tblRuleSQLDataSet</param>
        public virtual int GetAll(tblRuleSQLDataSet dataSetFill)
        {
            // Rows are added to dataSetFill, and the count comes from the adapter.
            m_tblRuleSQLAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_tblRuleSQLAdapter.Fill(dataSetFill);
        }
        #endregion
        #region SelectOne Methods
		/// <summary>
		/// Gets all rows from tblRuleSQL selecting on a primary key column
		/// </summary>
		/// <param name="dataSetFill">A strongly-typed tblRuleSQLDataSet</param>
		/// <param name="RuleSQLID">A System.String which the rows are selected on</param>
		/// <param name="ServerVersion">A System.String which the rows are selected on</param>
        public virtual int GetByRuleSQLIDAndServerVersion(tblRuleSQLDataSet dataSetFill, String RuleSQLID, String ServerVersion)
        {
            // The key is RuleSQLID together with ServerVersion, so one rule can have a separate
            // row for each server version.
            m_tblRuleSQLAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_tblRuleSQLAdapter.FillByRuleSQLIDAndServerVersion(dataSetFill, RuleSQLID, ServerVersion);
        }
        #endregion
		#region Query Methods
		/// <summary>
		/// Get rows from tblRuleSQL using a Query object for dynamic criteria
		/// </summary>
		/// <param name="dataSetFill">A tblRuleSQLDataSet in which to place the results</param>
		/// <param name="queryDefinition">A configured RAD.AppFramework.QueryObject reference defining the query criteria</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// dataSetFill must have tables matching this adapter's schema, because the parameter
			// type does not enforce it.
			m_tblRuleSQLAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_tblRuleSQLAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
        #endregion
    }
}
#endregion
