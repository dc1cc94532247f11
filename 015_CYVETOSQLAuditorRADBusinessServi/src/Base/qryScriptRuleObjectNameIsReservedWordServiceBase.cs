/*
 * Wraps one data adapter for qryScriptRuleObjectNameIsReservedWord and exposes fill, update and
 * query calls on it over the service's database connection. A constructor sets up the connection
 * and builds the adapter. Each public method then rebinds the adapter to the service's current
 * connection and transaction before handing over the call, and returns the adapter's result
 * unchanged.
 */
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
    // Service Object generated from qryScriptRuleObjectNameIsReservedWord
    public abstract partial class qryScriptRuleObjectNameIsReservedWordServiceBase : BusinessServiceObject
    {
        /// <summary>
        /// Adapter that carries out every database call of this class; it is protected so derived
        /// partial classes can use it directly.
        /// </summary>
        protected qryScriptRuleObjectNameIsReservedWordDataAdapter m_qryScriptRuleObjectNameIsReservedWordAdapter;
        #region constructor logic
        public qryScriptRuleObjectNameIsReservedWordServiceBase()
        {
            // Create a Database specified in .config file
            this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
            // The adapter is built on the connection just created from the configured factory, so
            // the service and the adapter start out on the same connection.
            m_qryScriptRuleObjectNameIsReservedWordAdapter = new qryScriptRuleObjectNameIsReservedWordDataAdapter(this.DbConnection);
        }

        public qryScriptRuleObjectNameIsReservedWordServiceBase(DatabaseConnection connection)
        {
            // Takes over the supplied connection, so this service works on the caller's connection
            // instead of opening its own.
            this.UseConnectionAndTransaction(connection);
            m_qryScriptRuleObjectNameIsReservedWordAdapter = new qryScriptRuleObjectNameIsReservedWordDataAdapter(connection);
        }

        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            // Supplies this service's data object factory from CommonFactory.
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region Public Methods

        public virtual int UpdateDataSet(qryScriptRuleObjectNameIsReservedWordDataSet dataSetUpdate)
        {
            // Rebinding on every call keeps the adapter on DbConnection even if the service's
            // connection or transaction changed after construction.
            m_qryScriptRuleObjectNameIsReservedWordAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_qryScriptRuleObjectNameIsReservedWordAdapter.Update(dataSetUpdate);
        }
        #region SelectAll Methods

        /// <summary>
        /// Gets all rows from qryScriptRuleObjectNameIsReservedWord
        /// </summary>
        /// <param name="dataSetFill">A strongly-typed qryScriptRuleObjectNameIsReservedWordDataSet</param>
        public virtual int GetAll(qryScriptRuleObjectNameIsReservedWordDataSet dataSetFill)
        {
            m_qryScriptRuleObjectNameIsReservedWordAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_qryScriptRuleObjectNameIsReservedWordAdapter.Fill(dataSetFill);
        }
        #endregion
        #endregion
		#region Query Methods
		/// <summary>
		/// Get rows from qryScriptRuleObjectNameIsReservedWord using a Query object for dynamic criteria
		/// </summary>
		/// <param name="dataSetFill">A qryScriptRuleObjectNameIsReservedWordDataSet in which to place the results</param>
		/// <param name="queryDefinition">A configured RAD.AppFramework.QueryObject reference defining the query criteria</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// Accepts any DataSet, not only the typed one; the Query object passes the filter
			// criteria on to the adapter.
			m_qryScriptRuleObjectNameIsReservedWordAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryScriptRuleObjectNameIsReservedWordAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
    }
}
#endregion
