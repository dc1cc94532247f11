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
    // Service Object generated from qryIndexFileGroup
    public abstract partial class qryIndexFileGroupServiceBase : BusinessServiceObject
    {
        protected qryIndexFileGroupDataAdapter m_qryIndexFileGroupAdapter;
        #region constructor logic
        /// <summary>
        /// Default path: the service owns a connection made from the factory, and the adapter
        /// shares it.
        /// </summary>
        public qryIndexFileGroupServiceBase()
        {
            // Create a Database specified in .config file
            this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
            m_qryIndexFileGroupAdapter = new qryIndexFileGroupDataAdapter(this.DbConnection);
        }

        /// <summary>
        /// The caller's connection and transaction are adopted for all calls made through this
        /// service.
        /// </summary>
        public qryIndexFileGroupServiceBase(DatabaseConnection connection)
        {
            // This must run before the adapter is created, so that DbConnection is set for later
            // rebinding.
            this.UseConnectionAndTransaction(connection);
            m_qryIndexFileGroupAdapter = new qryIndexFileGroupDataAdapter(connection);
        }

        /// <summary>
        /// The base constructor reads DataObjectFactory, so this override decides the provider used
        /// by the default path.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region Public Methods

        public virtual int UpdateDataSet(qryIndexFileGroupDataSet dataSetUpdate)
        {
            // The adapter is rebound before each call so that it follows the current connection
            // and transaction.
            m_qryIndexFileGroupAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_qryIndexFileGroupAdapter.Update(dataSetUpdate);
        }
        #region SelectAll Methods

        /// <summary>
        /// Gets all rows from qryIndexFileGroup
        /// </summary>
        /// <param name="dataSetFill">A strongly-typed qryIndexFileGroupDataSet</param>
        public virtual int GetAll(qryIndexFileGroupDataSet dataSetFill)
        {
            // This type has no key lookup, so callers must use GetAll or GetByQuery to read rows.
            m_qryIndexFileGroupAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_qryIndexFileGroupAdapter.Fill(dataSetFill);
        }
        #endregion
        #endregion
		#region Query Methods
		/// <summary>
		/// Get rows from qryIndexFileGroup using a Query object for dynamic criteria
		/// </summary>
		/// <param name="dataSetFill">A qryIndexFileGroupDataSet in which to place the results</param>
		/// <param name="queryDefinition">A configured RAD.AppFramework.QueryObject reference defining the query criteria</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// dataSetFill must have tables matching this adapter's schema, because the parameter
			// type does not enforce it.
			m_qryIndexFileGroupAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qryIndexFileGroupAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
    }
}
#endregion
