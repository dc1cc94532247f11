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
    // Service Object generated from gp_schemaUserDefinedFunctions_SelectAll
    public abstract partial class gp_schemaUserDefinedFunctions_SelectAllServiceBase : BusinessServiceObject
    {
        protected gp_schemaUserDefinedFunctions_SelectAllDataAdapter m_gp_schemaUserDefinedFunctions_SelectAllAdapter;
        #region constructor logic
        /// <summary>
        /// Default path: the service builds and owns a connection from the factory returned by
        /// CreateDataObjectFactory, and the adapter is bound to that same connection.
        /// </summary>
        public gp_schemaUserDefinedFunctions_SelectAllServiceBase()
        {
            // Create a Database specified in .config file
            this.DbConnection = new DatabaseConnection(this.DataObjectFactory.CreateConnection());
            m_gp_schemaUserDefinedFunctions_SelectAllAdapter = new gp_schemaUserDefinedFunctions_SelectAllDataAdapter(this.DbConnection);
        }

        /// <summary>
        /// Shared path: the caller's connection, and any transaction on it, is adopted so that
        /// several services can work inside one unit of work.
        /// </summary>
        public gp_schemaUserDefinedFunctions_SelectAllServiceBase(DatabaseConnection connection)
        {
            // This must run before the adapter is built, so that DbConnection is already set when
            // later calls rebind the adapter to it.
            this.UseConnectionAndTransaction(connection);
            m_gp_schemaUserDefinedFunctions_SelectAllAdapter = new gp_schemaUserDefinedFunctions_SelectAllDataAdapter(connection);
        }

        /// <summary>
        /// The base constructor reads DataObjectFactory, so this override decides which provider
        /// and configuration the default constructor connects with.
        /// </summary>
        protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
        {
            return CommonFactory.CreateDataObjectFactory();
        }
        #endregion
        #region Public Methods

        public virtual int UpdateDataSet(gp_schemaUserDefinedFunctions_SelectAllDataSet dataSetUpdate)
        {
            // The adapter is rebound to DbConnection before every call, so a connection or
            // transaction adopted after construction is still the one used.
            m_gp_schemaUserDefinedFunctions_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
            // Returns the count that the adapter's Update reports for the inserted, changed and
            // deleted rows of the data set.
            return m_gp_schemaUserDefinedFunctions_SelectAllAdapter.Update(dataSetUpdate);
        }
        #region SelectAll Methods

        /// <summary>
        /// Gets all rows from gp_schemaUserDefinedFunctions_SelectAll
        /// </summary>
        /// <param name="dataSetFill">A strongly-typed gp_schemaUserDefinedFunctions_SelectAllDataSet</param>
        public virtual int GetAll(gp_schemaUserDefinedFunctions_SelectAllDataSet dataSetFill)
        {
            m_gp_schemaUserDefinedFunctions_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
            // Rows are added to dataSetFill, and the returned count is the number the adapter
            // reports as filled.
            return m_gp_schemaUserDefinedFunctions_SelectAllAdapter.Fill(dataSetFill);
        }
        #endregion
        #region SelectOne Methods
		/// <summary>
		/// Gets all rows from gp_schemaUserDefinedFunctions_SelectAll selecting on a primary key column
		/// </summary>
		/// <param name="dataSetFill">A strongly-typed gp_schemaUserDefinedFunctions_SelectAllDataSet</param>
		/// <param name="ID">A System.Int32 which the rows are selected on</param>
        public virtual int GetByID(gp_schemaUserDefinedFunctions_SelectAllDataSet dataSetFill, int ID)
        {
            m_gp_schemaUserDefinedFunctions_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
            // ID is the single key column, so at most one matching row is expected from this call.
            return m_gp_schemaUserDefinedFunctions_SelectAllAdapter.FillByID(dataSetFill, ID);
        }
        #endregion
		#region Query Methods
		/// <summary>
		/// Get rows from gp_schemaUserDefinedFunctions_SelectAll using a Query object for dynamic criteria
		/// </summary>
		/// <param name="dataSetFill">A gp_schemaUserDefinedFunctions_SelectAllDataSet in which to place the results</param>
		/// <param name="queryDefinition">A configured RAD.AppFramework.QueryObject reference defining the query criteria</param>
		public virtual int GetByQuery(DataSet dataSetFill, Query queryDefinition)
		{
			m_gp_schemaUserDefinedFunctions_SelectAllAdapter.UseConnectionAndTransaction(this.DbConnection);
			// The target is typed only as DataSet, so the caller must pass a set whose tables
			// match what this adapter fills.
			return m_gp_schemaUserDefinedFunctions_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
		#endregion
        #endregion
    }
}
#endregion
