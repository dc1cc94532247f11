// CYVETO.SQLAuditor.RAD.BusinessService.Base.tblOptionsServiceBase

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
    /// Provides a service layer for the tblOptions table.
    /// 
    public abstract partial class tblOptionsServiceBase : BusinessServiceObject
    {
        protected tblOptionsDataAdapter m_tblOptionsAdapter;
        #region tblOptionsService()
        /// <summary>
        /// Constructor
        /// </summary>
        public tblOptionsServiceBase() : base()
        {
            // The service creates its own connection. It must be set before the adapter, which is
            // built on it.
            DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
            // The adapter shares the service's connection, so every call through this service uses
            // it.
            m_tblOptionsAdapter = new tblOptionsDataAdapter(DbConnection);
        }
        #endregion

        #region tblOptionsService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public tblOptionsServiceBase(DatabaseConnection connection)
        {
            // The caller's connection and transaction are registered with the base first, so this
            // service joins the caller's unit of work.
            base.UseConnectionAndTransaction(connection);
            // The adapter is built on the same connection that was just registered, so it runs
            // inside the caller's transaction.
            m_tblOptionsAdapter = new tblOptionsDataAdapter(connection);
        }
        #endregion

        #region CreateDataObjectFactory()
        /// <summary>
        /// Implements the DataObjectFactory method.
        /// </summary>
        /// <returns>Returns the DataObjectFactory object from the common layer</returns>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            // The connection factory comes from the common layer, which all the services share.
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region tblOptions related initial data access methods
        ///
        /// Updates a typed tblOptionsDataSet with the properties in this business service object.
        ///
        /// A strongly typed tblOptionsDataSet that contains the updated attributes.
        /// An int value.
        /// 
        /// This method updates a typed tblOptionsDataSet with the properties in this business object.  
        /// 
        public virtual int UpdateDataSet(tblOptionsDataSet dataSetUpdate) 
        {
			// The adapter is rebound to the current connection before each call, so a connection
			// or transaction set later is honoured.
			m_tblOptionsAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for the update.
            return m_tblOptionsAdapter.Update(dataSetUpdate);
        }
		
		///
        /// Returns a untyped DataSet containing all records in the tblOptions table.
        ///
        /// A strongly typed tblOptionsDataSet that will contains the results.
        /// An int value.
        /// 
        /// This method returns a untyped DataSet containing all records in the tblOptions table
        /// 
        public virtual int GetAll(tblOptionsDataSet dataSetFill)
        {
            // Rebinding keeps this read in the same transaction as updates made through this
            // service.
            m_tblOptionsAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for filling all rows.
            return m_tblOptionsAdapter.Fill(dataSetFill);
        }

        #endregion

        #region tblOptions GetByOptionID initial data access methods
        /// <summary>
        /// Returns an untyped DataSet containing tblOptions records that match all values in the method signature.
        /// </summary>
        /// <param name="dataSetFill">A strongly typed tblOptionsDataSet that contains the tblOptions results.</param>
        /// <param name="OptionID">String OptionID parameter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing tblOptions records that match all values in the method signature. 
        /// 
        public virtual int GetByOptionID(tblOptionsDataSet dataSetFill, System.String OptionID) 
        {
			// The adapter is rebound so the lookup runs on the current connection and transaction.
			m_tblOptionsAdapter.UseConnectionAndTransaction(DbConnection);            		
            // OptionID is a string and is passed to the adapter unchanged. Any null or empty
            // handling is left to the adapter.
            return m_tblOptionsAdapter.FillByOptionID(dataSetFill, OptionID);
        }
        #endregion

        #region tblOptions.GetByQuery() method
        /// <summary>
        /// Returns an untyped DataSet containing tblOptions records that match the parameters of the query object.
        /// </summary>
        /// <param name="dataSetFill">An untyped DataSet that contains the tblOptions results.</param>
        /// <param name="queryDefinition">Query object to be sent to adapter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing tblOptions records that match the parameters of the query object.
        /// 
        public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition) 
        {
            // The adapter is rebound before the query runs so it uses the current transaction.
            m_tblOptionsAdapter.UseConnectionAndTransaction(DbConnection);
            // The query object is passed through unchanged into an untyped DataSet supplied by the
            // caller.
            return m_tblOptionsAdapter.FillByQuery(dataSetFill, queryDefinition);
        }
        #endregion
    }
}
