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
    // Service Object generated from viewschemaDependants
    public abstract partial class viewschemaDependantsServiceBase : BusinessServiceObject
    {
        protected viewschemaDependantsDataAdapter m_viewschemaDependantsAdapter;
        #region constructor logic
        /// <summary>
        /// Default path: the service owns a connection made from the factory, and the adapter
        /// shares it.
        /// </summary>
        public viewschemaDependantsServiceBase()
        {
            // Create a Database specified in .config file
            this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
            m_viewschemaDependantsAdapter = new viewschemaDependantsDataAdapter(this.DbConnection);
        }

        /// <summary>
        /// The caller's connection and transaction are adopted for every call made through this
        /// service.
        /// </summary>
        public viewschemaDependantsServiceBase(DatabaseConnection connection)
        {
            // This must run before the adapter is created, so that DbConnection is set for later
            // rebinding.
            this.UseConnectionAndTransaction(connection);
            m_viewschemaDependantsAdapter = new viewschemaDependantsDataAdapter(connection);
        }

        /// <summary>
        /// The base constructor reads DataObjectFactory, so this override picks the provider used
        /// by the default path.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region Public Methods

        public virtual int UpdateDataSet(viewschemaDependantsDataSet dataSetUpdate)
        {
            // The adapter is rebound on every call so that it follows the current connection and
            // transaction.
            m_viewschemaDependantsAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_viewschemaDependantsAdapter.Update(dataSetUpdate);
        }
        #region SelectAll Methods

        /// <summary>
        /// Gets all rows from viewschemaDependants
        /// </summary>
        /// <param name="dataSetFill">A strongly-typed viewschemaDependantsDataSet</param>
        public virtual int GetAll(viewschemaDependantsDataSet dataSetFill)
        {
            // This type has no key lookup, so rows are read only through GetAll or GetByQuery.
            m_viewschemaDependantsAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_viewschemaDependantsAdapter.Fill(dataSetFill);
        }
        #endregion
        #endregion
		#region Query Methods
		/// <summary>
		/// Get rows from viewschemaDependants using a Query object for dynamic criteria
		/// </summary>
		/// <param name="dataSetFill">A viewschemaDependantsDataSet in which to place the results</param>
		/// <param name="queryDefinition">A configured RAD.AppFramework.QueryObject reference defining the query criteria</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// dataSetFill must have tables matching this adapter's schema, because the parameter
			// type does not enforce it.
			m_viewschemaDependantsAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_viewschemaDependantsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
    }
}
#endregion
