// CYVETO.SQLAuditor.RAD.BusinessService.Base.qryReportUnregisteredVersionServiceBase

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
    /// Provides a service layer for the qryReportUnregisteredVersion query.
    /// 
    public abstract partial class qryReportUnregisteredVersionServiceBase : BusinessServiceObject
    {
        protected qryReportUnregisteredVersionDataAdapter m_qryReportUnregisteredVersionAdapter;
        #region qryReportUnregisteredVersionService()
        /// <summary>
        /// Constructor
        /// </summary>
        public qryReportUnregisteredVersionServiceBase() : base()
        {
            // The service opens its own connection. It must be assigned before the adapter, which
            // is built on DbConnection.
            DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
            // The adapter shares the service's connection, so every call through this service uses
            // it.
            m_qryReportUnregisteredVersionAdapter = new qryReportUnregisteredVersionDataAdapter(DbConnection);
        }
        #endregion

        #region qryReportUnregisteredVersionService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public qryReportUnregisteredVersionServiceBase(DatabaseConnection connection)
        {
            // The caller's connection and transaction are registered with the base first, so the
            // report can run inside a shared transaction.
            base.UseConnectionAndTransaction(connection);
            // The adapter is built on the registered connection, so the report reads within the
            // caller's transaction.
            m_qryReportUnregisteredVersionAdapter = new qryReportUnregisteredVersionDataAdapter(connection);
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
        #region qryReportUnregisteredVersion related initial data access methods
        ///
        /// Updates a typed qryReportUnregisteredVersionDataSet with the properties in this business service object.
        ///
        /// A strongly typed qryReportUnregisteredVersionDataSet that contains the updated attributes.
        /// An int value.
        /// 
        /// This method updates a typed qryReportUnregisteredVersionDataSet with the properties in this business object.  
        /// 
        public virtual int UpdateDataSet(qryReportUnregisteredVersionDataSet dataSetUpdate) 
        {
			// The adapter is rebound to the current connection before each call, so a connection
			// or transaction set later is honoured.
			m_qryReportUnregisteredVersionAdapter.UseConnectionAndTransaction(DbConnection);
            // Update is delegated to the adapter for this query-backed data set, and the adapter's
            // result is returned.
            return m_qryReportUnregisteredVersionAdapter.Update(dataSetUpdate);
        }
		
		///
        /// Returns a untyped DataSet containing all records in the qryReportUnregisteredVersion query.
        ///
        /// A strongly typed qryReportUnregisteredVersionDataSet that will contains the results.
        /// An int value.
        /// 
        /// This method returns a untyped DataSet containing all records in the qryReportUnregisteredVersion query
        /// 
        public virtual int GetAll(qryReportUnregisteredVersionDataSet dataSetFill)
        {
            // Rebinding keeps the report read in the current transaction.
            m_qryReportUnregisteredVersionAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for filling all rows of the report query.
            return m_qryReportUnregisteredVersionAdapter.Fill(dataSetFill);
        }

        #endregion

        #region qryReportUnregisteredVersion.GetByQuery() method
        /// <summary>
        /// Returns an untyped DataSet containing qryReportUnregisteredVersion records that match the parameters of the query object.
        /// </summary>
        /// <param name="dataSetFill">An untyped DataSet that contains the qryReportUnregisteredVersion results.</param>
        /// <param name="queryDefinition">Query object to be sent to adapter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing qryReportUnregisteredVersion records that match the parameters of the query object.
        /// 
        public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition) 
        {
            // The adapter is rebound before the query runs so it uses the current transaction.
            m_qryReportUnregisteredVersionAdapter.UseConnectionAndTransaction(DbConnection);
            // The query object is passed through unchanged into an untyped DataSet.
            return m_qryReportUnregisteredVersionAdapter.FillByQuery(dataSetFill, queryDefinition);
        }
        #endregion
    }
}
