// CYVETO.SQLAuditor.RAD.BusinessService.Base._zsVersionServiceBase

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
    /// Provides a service layer for the _zsVersion table.
    /// 
    public abstract partial class _zsVersionServiceBase : BusinessServiceObject
    {
        protected _zsVersionDataAdapter m__zsVersionAdapter;
        #region _zsVersionService()
        /// <summary>
        /// Constructor
        /// </summary>
        public _zsVersionServiceBase() : base()
        {
            // The service opens its own connection from the data object factory. It must be
            // assigned before the adapter is built, because the adapter is constructed on
            // DbConnection.
            DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
            // This adapter shares the service's connection, so every call made through this
            // service runs on one connection.
            m__zsVersionAdapter = new _zsVersionDataAdapter(DbConnection);
        }
        #endregion

        #region _zsVersionService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public _zsVersionServiceBase(DatabaseConnection connection)
        {
            // The caller's connection, and any transaction it carries, is registered with the base
            // first. Operations from several services can then run in one shared transaction.
            base.UseConnectionAndTransaction(connection);
            // The adapter is built on the same connection object that was just registered, so
            // reads and updates stay inside the caller's transaction.
            m__zsVersionAdapter = new _zsVersionDataAdapter(connection);
        }
        #endregion

        #region CreateDataObjectFactory()
        /// <summary>
        /// Implements the DataObjectFactory method.
        /// </summary>
        /// <returns>Returns the DataObjectFactory object from the common layer</returns>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            // Every service gets its database objects from the common layer's factory, so all
            // services create the same kind of connection.
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region _zsVersion related initial data access methods
        ///
        /// Updates a typed _zsVersionDataSet with the properties in this business service object.
        ///
        /// A strongly typed _zsVersionDataSet that contains the updated attributes.
        /// An int value.
        /// 
        /// This method updates a typed _zsVersionDataSet with the properties in this business object.  
        /// 
        public virtual int UpdateDataSet(_zsVersionDataSet dataSetUpdate) 
        {
			// The adapter is rebound to the service's current connection before each call. It then
			// follows any connection or transaction set on the service after construction.
			m__zsVersionAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for the update of the typed data set.
            return m__zsVersionAdapter.Update(dataSetUpdate);
        }
		
		///
        /// Returns a untyped DataSet containing all records in the _zsVersion table.
        ///
        /// A strongly typed _zsVersionDataSet that will contains the results.
        /// An int value.
        /// 
        /// This method returns a untyped DataSet containing all records in the _zsVersion table
        /// 
        public virtual int GetAll(_zsVersionDataSet dataSetFill)
        {
            // Rebinding keeps this read inside the same transaction as any pending update on the
            // service's connection.
            m__zsVersionAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for filling the data set with all rows.
            return m__zsVersionAdapter.Fill(dataSetFill);
        }

        #endregion

        #region _zsVersion GetByDateCreated initial data access methods
        /// <summary>
        /// Returns an untyped DataSet containing _zsVersion records that match all values in the method signature.
        /// </summary>
        /// <param name="dataSetFill">A strongly typed _zsVersionDataSet that contains the _zsVersion results.</param>
        /// <param name="DateCreated">System.DateTime DateCreated parameter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing _zsVersion records that match all values in the method signature. 
        /// 
        public virtual int GetByDateCreated(_zsVersionDataSet dataSetFill, System.DateTime DateCreated) 
        {
			// Rebinding here means the filter by DateCreated sees rows that the same transaction
			// has not yet committed.
			m__zsVersionAdapter.UseConnectionAndTransaction(DbConnection);            		
            // The DateCreated value is passed to the adapter as given, and the matching rows are
            // filled into the data set.
            return m__zsVersionAdapter.FillByDateCreated(dataSetFill, DateCreated);
        }
        #endregion

        #region _zsVersion.GetByQuery() method
        /// <summary>
        /// Returns an untyped DataSet containing _zsVersion records that match the parameters of the query object.
        /// </summary>
        /// <param name="dataSetFill">An untyped DataSet that contains the _zsVersion results.</param>
        /// <param name="queryDefinition">Query object to be sent to adapter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing _zsVersion records that match the parameters of the query object.
        /// 
        public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition) 
        {
            // The adapter is rebound before the query runs so it uses the service's current
            // transaction.
            m__zsVersionAdapter.UseConnectionAndTransaction(DbConnection);
            // The query object is passed through unchanged. The target is an untyped DataSet, so
            // the caller decides its table shape.
            return m__zsVersionAdapter.FillByQuery(dataSetFill, queryDefinition);
        }
        #endregion
    }
}
