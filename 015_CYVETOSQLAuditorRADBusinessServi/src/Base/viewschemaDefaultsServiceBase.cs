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
    // Service Object generated from viewschemaDefaults
    public abstract partial class viewschemaDefaultsServiceBase : BusinessServiceObject
    {
        protected viewschemaDefaultsDataAdapter m_viewschemaDefaultsAdapter;
        #region constructor logic
        /// <summary>
        /// Default path: the service owns a connection made from the factory, and the adapter
        /// shares it.
        /// </summary>
        public viewschemaDefaultsServiceBase()
        {
            // Create a Database specified in .config file
            this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
            m_viewschemaDefaultsAdapter = new viewschemaDefaultsDataAdapter(this.DbConnection);
        }

        /// <summary>
        /// The caller's connection and transaction are adopted, so this work joins the caller's
        /// unit of work.
        /// </summary>
        public viewschemaDefaultsServiceBase(DatabaseConnection connection)
        {
            // This must run before the adapter is created, so that DbConnection is set before any
            // method rebinds to it.
            this.UseConnectionAndTransaction(connection);
            m_viewschemaDefaultsAdapter = new viewschemaDefaultsDataAdapter(connection);
        }

        /// <summary>
        /// The base constructor reads DataObjectFactory, so this override chooses the provider used
        /// by the default path.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region Public Methods

        public virtual int UpdateDataSet(viewschemaDefaultsDataSet dataSetUpdate)
        {
            // Rebinding before each call keeps the adapter on the current connection and
            // transaction.
            m_viewschemaDefaultsAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_viewschemaDefaultsAdapter.Update(dataSetUpdate);
        }
        #region SelectAll Methods

        /// <summary>
        /// Gets all rows from viewschemaDefaults
        /// </summary>
        /// <param name="dataSetFill">A strongly-typed viewschemaDefaultsDataSet</param>
        public virtual int GetAll(viewschemaDefaultsDataSet dataSetFill)
        {
            // Rows are added to dataSetFill, and the count comes from the adapter.
            m_viewschemaDefaultsAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_viewschemaDefaultsAdapter.Fill(dataSetFill);
        }
        #endregion
        #region SelectOne Methods
		/// <summary>
		/// Gets all rows from viewschemaDefaults selecting on a primary key column
		/// </summary>
		/// <param name="dataSetFill">A strongly-typed viewschemaDefaultsDataSet</param>
		/// <param name="Name">A System.String which the rows are selected on</param>
		/// <param name="Owner">A System.String which the rows are selected on</param>
        public virtual int GetByNameAndOwner(viewschemaDefaultsDataSet dataSetFill, String Name, String Owner)
        {
            // Name and Owner together form the key; both are needed to select the row.
            m_viewschemaDefaultsAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_viewschemaDefaultsAdapter.FillByNameAndOwner(dataSetFill, Name, Owner);
        }
        #endregion
		#region Query Methods
		/// <summary>
		/// Get rows from viewschemaDefaults using a Query object for dynamic criteria
		/// </summary>
		/// <param name="dataSetFill">A viewschemaDefaultsDataSet in which to place the results</param>
		/// <param name="queryDefinition">A configured RAD.AppFramework.QueryObject reference defining the query criteria</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// dataSetFill must have tables matching this adapter's schema, because the parameter
			// type does not enforce it.
			m_viewschemaDefaultsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaDefaultsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
        #endregion
    }
}
#endregion
