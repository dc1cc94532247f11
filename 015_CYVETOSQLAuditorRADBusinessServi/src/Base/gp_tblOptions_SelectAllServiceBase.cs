#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	
	
	/// <summary>
	/// The base class for <see cref="gp_tblOptions_SelectAllService"/> that
	/// represents the Service object for the business entity gp_tblOptions_SelectAll.
	/// </summary>
	public abstract partial class gp_tblOptions_SelectAllServiceBase : global::RAD.AppFramework.BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_tblOptions_SelectAllDataAdapter m_gp_tblOptions_SelectAllAdapter;
		public gp_tblOptions_SelectAllServiceBase() : base()
		{
			// Creates this service's own connection from the factory that CreateDataObjectFactory
			// returns, and shares it with the adapter.
			DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(DataObjectFactory.CreateConnection());
			m_gp_tblOptions_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_tblOptions_SelectAllDataAdapter(DbConnection);
		}

		public gp_tblOptions_SelectAllServiceBase(global::RAD.AppFramework.Data.DatabaseConnection connection) : base()
		{
			// Shares the caller's connection and transaction, so updates made here are part of the
			// caller's transaction rather than a separate one.
			UseConnectionAndTransaction(connection);
			m_gp_tblOptions_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_tblOptions_SelectAllDataAdapter(connection);
		}

		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Store any changes in the dataset to the database
		/// </summary>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_tblOptions_SelectAllDataSet dataSetUpdate)
		{
			// Rebinds the adapter first, so the write runs on whatever connection and transaction
			// the service holds at call time, not the ones held when it was built.
			m_gp_tblOptions_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_tblOptions_SelectAllAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieve all records from gp_tblOptions_SelectAll table and fill them in the gp_tblOptions_SelectAllDataSet dataset
		/// </summary> 
		public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.gp_tblOptions_SelectAllDataSet dataSetFill)
		{
			m_gp_tblOptions_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the row count the adapter reports from the fill.
			return m_gp_tblOptions_SelectAllAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Retrieves rows from gp_tblOptions_SelectAll given the specified by-id column/s value
		/// and fills them in the gp_tblOptions_SelectAllDataSet dataset
		/// </summary>
		public virtual int GetByOptionID(CYVETO.SQLAuditor.RAD.Data.gp_tblOptions_SelectAllDataSet dataSetFill, string OptionID)
		{
			m_gp_tblOptions_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Fills only the rows whose OptionID matches; the key is a string and is passed to the
			// adapter as given.
			return m_gp_tblOptions_SelectAllAdapter.FillByOptionID(dataSetFill, OptionID);
		}

		/// <summary>
		/// Retreieves all records from gp_tblOptions_SelectAll given a query and fills them in the dataset
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_gp_tblOptions_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// The query definition goes straight to the adapter, and the rows go into any DataSet
			// the caller supplies.
			return m_gp_tblOptions_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}
#pragma warning restore 1591
