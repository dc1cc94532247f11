// CYVETO.SQLAuditor.RAD.BusinessService.Base.qryScriptRuleDataStartsWithEmptyLineServiceBase

#region

using System.Data;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
    /// 
    /// Provides a service layer for the qryScriptRuleDataStartsWithEmptyLine query.
    /// 
    public abstract partial class qryScriptRuleDataStartsWithEmptyLineServiceBase : BusinessServiceObject
    {
        protected qryScriptRuleDataStartsWithEmptyLineDataAdapter m_qryScriptRuleDataStartsWithEmptyLineAdapter;
        #region qryScriptRuleDataStartsWithEmptyLineService()
        /// <summary>
        /// Constructor
        /// </summary>
        public qryScriptRuleDataStartsWithEmptyLineServiceBase() : base()
        {
            // The service creates its own connection. It must exist before the adapter, which
            // takes DbConnection.
            DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
            // The adapter shares the service's connection, so every call through this service uses
            // it.
            m_qryScriptRuleDataStartsWithEmptyLineAdapter = new qryScriptRuleDataStartsWithEmptyLineDataAdapter(DbConnection);
        }
        #endregion

        #region qryScriptRuleDataStartsWithEmptyLineService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public qryScriptRuleDataStartsWithEmptyLineServiceBase(DatabaseConnection connection)
        {
            // The caller's connection and transaction are registered with the base first, so this
            // query can join a shared transaction.
            base.UseConnectionAndTransaction(connection);
            // The adapter is built on the registered connection, so it reads within the caller's
            // transaction.
            m_qryScriptRuleDataStartsWithEmptyLineAdapter = new qryScriptRuleDataStartsWithEmptyLineDataAdapter(connection);
        }
        #endregion

        #region CreateDataObjectFactory()
        /// <summary>
        /// Implements the DataObjectFactory method.
        /// </summary>
        /// <returns>Returns the DataObjectFactory object from the common layer</returns>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            // The connection factory comes from the common layer, which every service here uses.
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region qryScriptRuleDataStartsWithEmptyLine related initial data access methods
        ///
        /// Updates a typed qryScriptRuleDataStartsWithEmptyLineDataSet with the properties in this business service object.
        ///
        /// A strongly typed qryScriptRuleDataStartsWithEmptyLineDataSet that contains the updated attributes.
        /// An int value.
        /// 
        /// This method updates a typed qryScriptRuleDataStartsWithEmptyLineDataSet with the properties in this business object.  
        /// 
        public virtual int UpdateDataSet(qryScriptRuleDataStartsWithEmptyLineDataSet dataSetUpdate) 
        {
			// The adapter is rebound to the current connection before each call, so it follows any
			// later change to the service's connection.
			m_qryScriptRuleDataStartsWithEmptyLineAdapter.UseConnectionAndTransaction(DbConnection);
            // Update is delegated to the adapter for this query-backed data set, and the adapter's
            // result is returned.
            return m_qryScriptRuleDataStartsWithEmptyLineAdapter.Update(dataSetUpdate);
        }
		
		///
        /// Returns a untyped DataSet containing all records in the qryScriptRuleDataStartsWithEmptyLine query.
        ///
        /// A strongly typed qryScriptRuleDataStartsWithEmptyLineDataSet that will contains the results.
        /// An int value.
        /// 
        /// This method returns a untyped DataSet containing all records in the qryScriptRuleDataStartsWithEmptyLine query
        /// 
        public virtual int GetAll(qryScriptRuleDataStartsWithEmptyLineDataSet dataSetFill)
        {
            // Rebinding keeps this read in the service's current transaction.
            m_qryScriptRuleDataStartsWithEmptyLineAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for filling all rows of the query.
            return m_qryScriptRuleDataStartsWithEmptyLineAdapter.Fill(dataSetFill);
        }

        #endregion

        #region qryScriptRuleDataStartsWithEmptyLine.GetByQuery() method
        /// <summary>
        /// Returns an untyped DataSet containing qryScriptRuleDataStartsWithEmptyLine records that match the parameters of the query object.
        /// </summary>
        /// <param name="dataSetFill">An untyped DataSet that contains the qryScriptRuleDataStartsWithEmptyLine results.</param>
        /// <param name="queryDefinition">Query object to be sent to adapter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing qryScriptRuleDataStartsWithEmptyLine records that match the parameters of the query object.
        /// 
        public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition) 
        {
            // The adapter is rebound before the query runs so it uses the current transaction.
            m_qryScriptRuleDataStartsWithEmptyLineAdapter.UseConnectionAndTransaction(DbConnection);
            // The query object is passed through unchanged into an untyped DataSet supplied by the
            // caller.
            return m_qryScriptRuleDataStartsWithEmptyLineAdapter.FillByQuery(dataSetFill, queryDefinition);
        }
        #endregion
    }
}
