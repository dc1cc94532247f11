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
    // Service Object generated from viewschemaKeys
    public abstract partial class viewschemaKeysServiceBase : BusinessServiceObject
    {
        protected viewschemaKeysDataAdapter m_viewschemaKeysAdapter;
        #region constructor logic
        /// <summary>
        /// Default path: the service owns a connection made from the factory, and the adapter uses
        /// that same connection.
        /// </summary>
        public viewschemaKeysServiceBase()
        {
            // Create a Database specified in .config file
            this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
            m_viewschemaKeysAdapter = new viewschemaKeysDataAdapter(this.DbConnection);
        }

        /// <summary>
        /// The caller's connection and transaction are adopted, so work done here joins the
        /// caller's unit of work.
        /// </summary>
        public viewschemaKeysServiceBase(DatabaseConnection connection)
        {
            // This must run before the adapter is created, so that DbConnection is set for the
            // rebinding in each method.
            this.UseConnectionAndTransaction(connection);
            m_viewschemaKeysAdapter = new viewschemaKeysDataAdapter(connection);
        }

        /// <summary>
        /// The base constructor reads DataObjectFactory, so this override fixes the provider the
        /// default constructor uses.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region Public Methods

        public virtual int UpdateDataSet(viewschemaKeysDataSet dataSetUpdate)
        {
            // The adapter is rebound on every call, so a connection or transaction changed after
            // construction still takes effect.
            m_viewschemaKeysAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_viewschemaKeysAdapter.Update(dataSetUpdate);
        }
        #region SelectAll Methods

        /// <summary>
        /// Gets all rows from viewschemaKeys
        /// </summary>
        /// <param name="dataSetFill">A strongly-typed viewschemaKeysDataSet</param>
        public virtual int GetAll(viewschemaKeysDataSet dataSetFill)
        {
            // Rows are added to dataSetFill, and the return value is the count that the adapter
            // reports.
            m_viewschemaKeysAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_viewschemaKeysAdapter.Fill(dataSetFill);
        }
        #endregion
        #region SelectOne Methods
		/// <summary>
		/// Gets all rows from viewschemaKeys selecting on a primary key column
		/// </summary>
		/// <param name="dataSetFill">A strongly-typed viewschemaKeysDataSet</param>
		/// <param name="ObjectOwner">A System.String which the rows are selected on</param>
		/// <param name="ObjectName">A System.String which the rows are selected on</param>
		/// <param name="Name">A System.String which the rows are selected on</param>
		/// <param name="KeyColumn">A System.String which the rows are selected on</param>
		/// <param name="ReferencedTableOwner">A System.String which the rows are selected on</param>
		/// <param name="ReferencedTableName">A System.String which the rows are selected on</param>
		/// <param name="ReferencedColumn">A System.String which the rows are selected on</param>
		/// <param name="Order">A System.Int32 which the rows are selected on</param>
        public virtual int GetByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder(viewschemaKeysDataSet dataSetFill, String ObjectOwner, String ObjectName, String Name, String KeyColumn, String ReferencedTableOwner, String ReferencedTableName, String ReferencedColumn, Int32 Order)
        {
            // All eight values together form the row key; each must match exactly, including
            // Order.
            m_viewschemaKeysAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_viewschemaKeysAdapter.FillByObjectOwnerAndObjectNameAndNameAndKeyColumnAndReferencedTableOwnerAndReferencedTableNameAndReferencedColumnAndOrder(dataSetFill, ObjectOwner, ObjectName, Name, KeyColumn, ReferencedTableOwner, ReferencedTableName, ReferencedColumn, Order);
        }
        #endregion
		#region Query Methods
		/// <summary>
		/// Get rows from viewschemaKeys using a Query object for dynamic criteria
		/// </summary>
		/// <param name="dataSetFill">A viewschemaKeysDataSet in which to place the results</param>
		/// <param name="queryDefinition">A configured RAD.AppFramework.QueryObject reference defining the query criteria</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// dataSetFill is a plain DataSet, so its tables must match the schema this adapter
			// fills.
			m_viewschemaKeysAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaKeysAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
        #endregion
    }
}
#endregion
