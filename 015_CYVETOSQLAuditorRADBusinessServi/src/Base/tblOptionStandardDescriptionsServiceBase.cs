// CYVETO.SQLAuditor.RAD.BusinessService.Base.tblOptionStandardDescriptionsServiceBase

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
    /// Provides a service layer for the tblOptionStandardDescriptions table.
    /// 
    public abstract partial class tblOptionStandardDescriptionsServiceBase : BusinessServiceObject
    {
        protected tblOptionStandardDescriptionsDataAdapter m_tblOptionStandardDescriptionsAdapter;
        #region tblOptionStandardDescriptionsService()
        /// <summary>
        /// Constructor
        /// </summary>
        public tblOptionStandardDescriptionsServiceBase() : base()
        {
            // The service creates its own connection from the factory. This must happen before the
            // adapter is built, since the adapter takes DbConnection.
            DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
            // The adapter is bound to the service's connection, so all calls through this service
            // share it.
            m_tblOptionStandardDescriptionsAdapter = new tblOptionStandardDescriptionsDataAdapter(DbConnection);
        }
        #endregion

        #region tblOptionStandardDescriptionsService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public tblOptionStandardDescriptionsServiceBase(DatabaseConnection connection)
        {
            // The caller's connection and transaction are registered with the base first, so
            // several services can take part in one transaction.
            base.UseConnectionAndTransaction(connection);
            // The adapter is built on the same connection object that was registered above. Its
            // reads and writes therefore stay inside the caller's transaction.
            m_tblOptionStandardDescriptionsAdapter = new tblOptionStandardDescriptionsDataAdapter(connection);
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
        #region tblOptionStandardDescriptions related initial data access methods
        ///
        /// Updates a typed tblOptionStandardDescriptionsDataSet with the properties in this business service object.
        ///
        /// A strongly typed tblOptionStandardDescriptionsDataSet that contains the updated attributes.
        /// An int value.
        /// 
        /// This method updates a typed tblOptionStandardDescriptionsDataSet with the properties in this business object.  
        /// 
        public virtual int UpdateDataSet(tblOptionStandardDescriptionsDataSet dataSetUpdate) 
        {
			// The adapter is rebound to the service's current connection before each call. It then
			// follows any connection or transaction assigned after construction.
			m_tblOptionStandardDescriptionsAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for the update of the typed data set.
            return m_tblOptionStandardDescriptionsAdapter.Update(dataSetUpdate);
        }
		
		///
        /// Returns a untyped DataSet containing all records in the tblOptionStandardDescriptions table.
        ///
        /// A strongly typed tblOptionStandardDescriptionsDataSet that will contains the results.
        /// An int value.
        /// 
        /// This method returns a untyped DataSet containing all records in the tblOptionStandardDescriptions table
        /// 
        public virtual int GetAll(tblOptionStandardDescriptionsDataSet dataSetFill)
        {
            // Rebinding keeps this read in the same transaction as earlier updates on this
            // service.
            m_tblOptionStandardDescriptionsAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for filling all rows.
            return m_tblOptionStandardDescriptionsAdapter.Fill(dataSetFill);
        }

        #endregion

        #region tblOptionStandardDescriptions GetByID initial data access methods
        /// <summary>
        /// Returns an untyped DataSet containing tblOptionStandardDescriptions records that match all values in the method signature.
        /// </summary>
        /// <param name="dataSetFill">A strongly typed tblOptionStandardDescriptionsDataSet that contains the tblOptionStandardDescriptions results.</param>
        /// <param name="ID">Int32 ID parameter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing tblOptionStandardDescriptions records that match all values in the method signature. 
        /// 
        public virtual int GetByID(tblOptionStandardDescriptionsDataSet dataSetFill, System.Int32 ID) 
        {
			// The adapter is rebound so the lookup by ID uses the current connection and
			// transaction.
			m_tblOptionStandardDescriptionsAdapter.UseConnectionAndTransaction(DbConnection);            		
            // The ID value is passed to the adapter as given, and the matching rows are filled
            // into the data set.
            return m_tblOptionStandardDescriptionsAdapter.FillByID(dataSetFill, ID);
        }
        #endregion

        #region tblOptionStandardDescriptions.GetByQuery() method
        /// <summary>
        /// Returns an untyped DataSet containing tblOptionStandardDescriptions records that match the parameters of the query object.
        /// </summary>
        /// <param name="dataSetFill">An untyped DataSet that contains the tblOptionStandardDescriptions results.</param>
        /// <param name="queryDefinition">Query object to be sent to adapter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing tblOptionStandardDescriptions records that match the parameters of the query object.
        /// 
        public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition) 
        {
            // The adapter is rebound before the query runs, so the query uses the service's
            // current transaction.
            m_tblOptionStandardDescriptionsAdapter.UseConnectionAndTransaction(DbConnection);
            // The query object is passed through unchanged. The results go into an untyped DataSet
            // that the caller supplies.
            return m_tblOptionStandardDescriptionsAdapter.FillByQuery(dataSetFill, queryDefinition);
        }
        #endregion
    }
}
