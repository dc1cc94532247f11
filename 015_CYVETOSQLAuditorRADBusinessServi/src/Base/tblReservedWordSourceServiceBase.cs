// CYVETO.SQLAuditor.RAD.BusinessService.Base.tblReservedWordSourceServiceBase

#region

using System;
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
    /// Provides a service layer for the tblReservedWordSource table.
    /// 
    public abstract partial class tblReservedWordSourceServiceBase : BusinessServiceObject
    {
        protected tblReservedWordSourceDataAdapter m_tblReservedWordSourceAdapter;
        #region tblReservedWordSourceService()
        /// <summary>
        /// Constructor
        /// </summary>
        public tblReservedWordSourceServiceBase() : base()
        {
            // The service opens its own connection from the factory. It must be assigned before
            // the adapter, which is constructed on it.
            DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
            // The adapter shares the service's connection, so every call through this service uses
            // one connection.
            m_tblReservedWordSourceAdapter = new tblReservedWordSourceDataAdapter(DbConnection);
        }
        #endregion

        #region tblReservedWordSourceService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public tblReservedWordSourceServiceBase(DatabaseConnection connection)
        {
            // The caller's connection and transaction are registered with the base first, so this
            // service can join work started by other services.
            base.UseConnectionAndTransaction(connection);
            // The adapter is built on the same connection that was just registered, so its
            // commands run in the caller's transaction.
            m_tblReservedWordSourceAdapter = new tblReservedWordSourceDataAdapter(connection);
        }
        #endregion

        #region CreateDataObjectFactory()
        /// <summary>
        /// Implements the DataObjectFactory method.
        /// </summary>
        /// <returns>Returns the DataObjectFactory object from the common layer</returns>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            // All services take their connection factory from the common layer, so they create the
            // same kind of connection.
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region tblReservedWordSource related initial data access methods
        ///
        /// Updates a typed tblReservedWordSourceDataSet with the properties in this business service object.
        ///
        /// A strongly typed tblReservedWordSourceDataSet that contains the updated attributes.
        /// An int value.
        /// 
        /// This method updates a typed tblReservedWordSourceDataSet with the properties in this business object.  
        /// 
        public virtual int UpdateDataSet(tblReservedWordSourceDataSet dataSetUpdate) 
        {
			// The adapter is rebound to the current connection before each call. A connection or
			// transaction set later on the service is then honoured.
			m_tblReservedWordSourceAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for the update.
            return m_tblReservedWordSourceAdapter.Update(dataSetUpdate);
        }
		
		///
        /// Returns a untyped DataSet containing all records in the tblReservedWordSource table.
        ///
        /// A strongly typed tblReservedWordSourceDataSet that will contains the results.
        /// An int value.
        /// 
        /// This method returns a untyped DataSet containing all records in the tblReservedWordSource table
        /// 
        public virtual int GetAll(tblReservedWordSourceDataSet dataSetFill)
        {
            // Rebinding keeps this read in the same transaction as any update made through the
            // service.
            m_tblReservedWordSourceAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for filling the data set with all rows.
            return m_tblReservedWordSourceAdapter.Fill(dataSetFill);
        }
        #endregion

        #region tblReservedWordSource GetByKeywordSourceID initial data access methods
        /// <summary>
        /// Returns an untyped DataSet containing tblReservedWordSource records that match all values in the method signature.
        /// </summary>
        /// <param name="dataSetFill">A strongly typed tblReservedWordSourceDataSet that contains the tblReservedWordSource results.</param>
        /// <param name="KeywordSourceID">Int32 KeywordSourceID parameter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing tblReservedWordSource records that match all values in the method signature. 
        /// 
        public virtual int GetByKeywordSourceID(tblReservedWordSourceDataSet dataSetFill, System.Int32 KeywordSourceID) 
        {
			// The adapter is rebound so that the key lookup runs on the service's current
			// connection and transaction.
			m_tblReservedWordSourceAdapter.UseConnectionAndTransaction(DbConnection);            		
            // The KeywordSourceID value is passed through without any checks, and the matching
            // rows are filled into the data set.
            return m_tblReservedWordSourceAdapter.FillByKeywordSourceID(dataSetFill, KeywordSourceID);
        }
        #endregion

        #region tblReservedWordSource.GetByQuery() method
        /// <summary>
        /// Returns an untyped DataSet containing tblReservedWordSource records that match the parameters of the query object.
        /// </summary>
        /// <param name="dataSetFill">An untyped DataSet that contains the tblReservedWordSource results.</param>
        /// <param name="queryDefinition">Query object to be sent to adapter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing tblReservedWordSource records that match the parameters of the query object.
        /// 
        public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition) 
        {
            // The adapter is rebound before the query so that it runs in the current transaction.
            m_tblReservedWordSourceAdapter.UseConnectionAndTransaction(DbConnection);
            // The query object is passed through unchanged into an untyped DataSet whose shape the
            // caller controls.
            return m_tblReservedWordSourceAdapter.FillByQuery(dataSetFill, queryDefinition);
        }
        #endregion
    }
}
