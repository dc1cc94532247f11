// CYVETO.SQLAuditor.RAD.BusinessService.Base.qryValidateStoredProcedureNameServiceBase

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
    /// Provides a service layer for the qryValidateStoredProcedureName query.
    /// 
    public abstract partial class qryValidateStoredProcedureNameServiceBase : BusinessServiceObject
    {
        protected qryValidateStoredProcedureNameDataAdapter m_qryValidateStoredProcedureNameAdapter;
        #region qryValidateStoredProcedureNameService()
        /// <summary>
        /// Constructor
        /// </summary>
        public qryValidateStoredProcedureNameServiceBase() : base()
        {
            // The service opens its own connection. It must be assigned before the adapter, which
            // is constructed on it.
            DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
            // The adapter shares the service's connection, so every query through this service
            // uses it.
            m_qryValidateStoredProcedureNameAdapter = new qryValidateStoredProcedureNameDataAdapter(DbConnection);
        }
        #endregion

        #region qryValidateStoredProcedureNameService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public qryValidateStoredProcedureNameServiceBase(DatabaseConnection connection)
        {
            // The caller's connection and transaction are registered with the base first, so this
            // query can run inside work started elsewhere.
            base.UseConnectionAndTransaction(connection);
            // The adapter is built on the registered connection, so it sees the caller's
            // uncommitted changes in that transaction.
            m_qryValidateStoredProcedureNameAdapter = new qryValidateStoredProcedureNameDataAdapter(connection);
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
        #region qryValidateStoredProcedureName related initial data access methods
        ///
        /// Updates a typed qryValidateStoredProcedureNameDataSet with the properties in this business service object.
        ///
        /// A strongly typed qryValidateStoredProcedureNameDataSet that contains the updated attributes.
        /// An int value.
        /// 
        /// This method updates a typed qryValidateStoredProcedureNameDataSet with the properties in this business object.  
        /// 
        public virtual int UpdateDataSet(qryValidateStoredProcedureNameDataSet dataSetUpdate) 
        {
			// The adapter is rebound to the current connection before each call, so a connection
			// set later is honoured.
			m_qryValidateStoredProcedureNameAdapter.UseConnectionAndTransaction(DbConnection);
            // Update is handed to the adapter for this query-backed data set, and the adapter's
            // result is returned.
            return m_qryValidateStoredProcedureNameAdapter.Update(dataSetUpdate);
        }
		
		///
        /// Returns a untyped DataSet containing all records in the qryValidateStoredProcedureName query.
        ///
        /// A strongly typed qryValidateStoredProcedureNameDataSet that will contains the results.
        /// An int value.
        /// 
        /// This method returns a untyped DataSet containing all records in the qryValidateStoredProcedureName query
        /// 
        public virtual int GetAll(qryValidateStoredProcedureNameDataSet dataSetFill)
        {
            // Rebinding keeps the query inside the current transaction.
            m_qryValidateStoredProcedureNameAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for filling all rows of the query.
            return m_qryValidateStoredProcedureNameAdapter.Fill(dataSetFill);
        }

        #endregion

        #region qryValidateStoredProcedureName.GetByQuery() method
        /// <summary>
        /// Returns an untyped DataSet containing qryValidateStoredProcedureName records that match the parameters of the query object.
        /// </summary>
        /// <param name="dataSetFill">An untyped DataSet that contains the qryValidateStoredProcedureName results.</param>
        /// <param name="queryDefinition">Query object to be sent to adapter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing qryValidateStoredProcedureName records that match the parameters of the query object.
        /// 
        public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition) 
        {
            // The adapter is rebound before the query runs so it uses the current transaction.
            m_qryValidateStoredProcedureNameAdapter.UseConnectionAndTransaction(DbConnection);
            // The query object is passed through unchanged into an untyped DataSet.
            return m_qryValidateStoredProcedureNameAdapter.FillByQuery(dataSetFill, queryDefinition);
        }
        #endregion
    }
}
