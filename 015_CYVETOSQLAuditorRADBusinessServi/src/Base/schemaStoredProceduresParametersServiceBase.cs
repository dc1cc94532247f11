// CYVETO.SQLAuditor.RAD.BusinessService.Base.schemaStoredProceduresParametersServiceBase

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
    /// Provides a service layer for the schemaStoredProceduresParameters table.
    /// 
    public abstract partial class schemaStoredProceduresParametersServiceBase : BusinessServiceObject
    {
        protected schemaStoredProceduresParametersDataAdapter m_schemaStoredProceduresParametersAdapter;
        #region schemaStoredProceduresParametersService()
        /// <summary>
        /// Constructor
        /// </summary>
        public schemaStoredProceduresParametersServiceBase() : base()
        {
            // The service opens its own connection from the factory. It has to exist before the
            // adapter, which is built on DbConnection.
            DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
            // The adapter is bound to the service's connection, so all calls through this service
            // share it.
            m_schemaStoredProceduresParametersAdapter = new schemaStoredProceduresParametersDataAdapter(DbConnection);
        }
        #endregion

        #region schemaStoredProceduresParametersService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public schemaStoredProceduresParametersServiceBase(DatabaseConnection connection)
        {
            // The caller's connection and transaction are registered with the base first, so this
            // service can share a transaction with other services.
            base.UseConnectionAndTransaction(connection);
            // The adapter is built on the same connection as the one registered above, so its
            // commands run in the caller's transaction.
            m_schemaStoredProceduresParametersAdapter = new schemaStoredProceduresParametersDataAdapter(connection);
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
        #region schemaStoredProceduresParameters related initial data access methods
        ///
        /// Updates a typed schemaStoredProceduresParametersDataSet with the properties in this business service object.
        ///
        /// A strongly typed schemaStoredProceduresParametersDataSet that contains the updated attributes.
        /// An int value.
        /// 
        /// This method updates a typed schemaStoredProceduresParametersDataSet with the properties in this business object.  
        /// 
        public virtual int UpdateDataSet(schemaStoredProceduresParametersDataSet dataSetUpdate) 
        {
			// The adapter is rebound to the current connection before each call. It then follows
			// any connection or transaction set after construction.
			m_schemaStoredProceduresParametersAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for the update of the typed data set.
            return m_schemaStoredProceduresParametersAdapter.Update(dataSetUpdate);
        }
		
		///
        /// Returns a untyped DataSet containing all records in the schemaStoredProceduresParameters table.
        ///
        /// A strongly typed schemaStoredProceduresParametersDataSet that will contains the results.
        /// An int value.
        /// 
        /// This method returns a untyped DataSet containing all records in the schemaStoredProceduresParameters table
        /// 
        public virtual int GetAll(schemaStoredProceduresParametersDataSet dataSetFill)
        {
            // Rebinding keeps this read in the same transaction as any update made on this
            // service.
            m_schemaStoredProceduresParametersAdapter.UseConnectionAndTransaction(DbConnection);
            // Returns the adapter's result for filling all rows.
            return m_schemaStoredProceduresParametersAdapter.Fill(dataSetFill);
        }

        #endregion

        #region schemaStoredProceduresParameters GetByIDAndParameterName initial data access methods
        /// <summary>
        /// Returns an untyped DataSet containing schemaStoredProceduresParameters records that match all values in the method signature.
        /// </summary>
        /// <param name="dataSetFill">A strongly typed schemaStoredProceduresParametersDataSet that contains the schemaStoredProceduresParameters results.</param>
        /// <param name="ID">Int32 ID parameter.</param>
        /// <param name="ParameterName">String ParameterName parameter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing schemaStoredProceduresParameters records that match all values in the method signature. 
        /// 
        public virtual int GetByIDAndParameterName(schemaStoredProceduresParametersDataSet dataSetFill, System.Int32 ID, System.String ParameterName) 
        {
			// The adapter is rebound so the two-part lookup runs on the current connection and
			// transaction.
			m_schemaStoredProceduresParametersAdapter.UseConnectionAndTransaction(DbConnection);            		
            // Both ID and ParameterName go to the adapter together, and only rows matching both
            // values are filled. ParameterName is passed without checks.
            return m_schemaStoredProceduresParametersAdapter.FillByIDAndParameterName(dataSetFill, ID, ParameterName);
        }
        #endregion

        #region schemaStoredProceduresParameters.GetByQuery() method
        /// <summary>
        /// Returns an untyped DataSet containing schemaStoredProceduresParameters records that match the parameters of the query object.
        /// </summary>
        /// <param name="dataSetFill">An untyped DataSet that contains the schemaStoredProceduresParameters results.</param>
        /// <param name="queryDefinition">Query object to be sent to adapter.</param>
        /// <returns>An int value.</returns>
        /// 
        /// This method returns an untyped DataSet containing schemaStoredProceduresParameters records that match the parameters of the query object.
        /// 
        public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition) 
        {
            // The adapter is rebound before the query so it uses the current transaction.
            m_schemaStoredProceduresParametersAdapter.UseConnectionAndTransaction(DbConnection);
            // The query object is passed through unchanged. The results go into an untyped DataSet
            // whose shape the caller controls.
            return m_schemaStoredProceduresParametersAdapter.FillByQuery(dataSetFill, queryDefinition);
        }
        #endregion
    }
}
