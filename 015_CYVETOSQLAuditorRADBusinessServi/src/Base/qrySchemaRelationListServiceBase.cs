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
    // Service Object generated from qrySchemaRelationList
    public abstract partial class qrySchemaRelationListServiceBase : BusinessServiceObject
    {
        protected qrySchemaRelationListDataAdapter m_qrySchemaRelationListAdapter;
        #region constructor logic
        /// <summary>
        /// Default path: the service owns a connection made from the factory, and the adapter
        /// shares it.
        /// </summary>
        public qrySchemaRelationListServiceBase()
        {
            // Create a Database specified in .config file
            this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
            m_qrySchemaRelationListAdapter = new qrySchemaRelationListDataAdapter(this.DbConnection);
        }

        /// <summary>
        /// The caller's connection and transaction are adopted for every call made through this
        /// service.
        /// </summary>
        public qrySchemaRelationListServiceBase(DatabaseConnection connection)
        {
            // This must run before the adapter is created, so that DbConnection is set before any
            // rebinding.
            this.UseConnectionAndTransaction(connection);
            m_qrySchemaRelationListAdapter = new qrySchemaRelationListDataAdapter(connection);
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

        public virtual int UpdateDataSet(qrySchemaRelationListDataSet dataSetUpdate)
        {
            // The adapter is rebound on every call so that it follows the current connection and
            // transaction.
            m_qrySchemaRelationListAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_qrySchemaRelationListAdapter.Update(dataSetUpdate);
        }
        #region SelectAll Methods

        /// <summary>
        /// Gets all rows from qrySchemaRelationList
        /// </summary>
        /// <param name="dataSetFill">A strongly-typed qrySchemaRelationListDataSet</param>
        public virtual int GetAll(qrySchemaRelationListDataSet dataSetFill)
        {
            // This type has no key lookup, so rows are read only through GetAll or GetByQuery.
            m_qrySchemaRelationListAdapter.UseConnectionAndTransaction(this.DbConnection);
            return m_qrySchemaRelationListAdapter.Fill(dataSetFill);
        }
        #endregion
        #endregion
		#region Query Methods
		/// <summary>
		/// Get rows from qrySchemaRelationList using a Query object for dynamic criteria
		/// </summary>
		/// <param name="dataSetFill">A qrySchemaRelationListDataSet in which to place the results</param>
		/// <param name="queryDefinition">A configured RAD.AppFramework.QueryObject reference defining the query criteria</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			// dataSetFill must have tables matching this adapter's schema, because the parameter
			// type does not enforce it.
			m_qrySchemaRelationListAdapter.UseConnectionAndTransaction(this.DbConnection);
			return m_qrySchemaRelationListAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
    }
}
#endregion
