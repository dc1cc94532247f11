#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	
	
	/// <summary>
	/// The base class for <see cref="gp_schemaRules_SelectAllService"/> that
	/// represents the Service object for the business entity gp_schemaRules_SelectAll.
	/// </summary>
	public abstract partial class gp_schemaRules_SelectAllServiceBase : global::RAD.AppFramework.BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaRules_SelectAllDataAdapter m_gp_schemaRules_SelectAllAdapter;
		public gp_schemaRules_SelectAllServiceBase() : base()
		{
			// Creates a private connection from the factory and gives the adapter that same
			// instance.
			DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(DataObjectFactory.CreateConnection());
			m_gp_schemaRules_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaRules_SelectAllDataAdapter(DbConnection);
		}

		public gp_schemaRules_SelectAllServiceBase(global::RAD.AppFramework.Data.DatabaseConnection connection) : base()
		{
			// Shares the caller's connection and transaction, so saves made here belong to the
			// caller's unit of work.
			UseConnectionAndTransaction(connection);
			m_gp_schemaRules_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaRules_SelectAllDataAdapter(connection);
		}

		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Store any changes in the dataset to the database
		/// </summary>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_schemaRules_SelectAllDataSet dataSetUpdate)
		{
			// Rebinds the adapter on every call, so it writes through the service's current
			// connection and transaction and never through a stale one.
			m_gp_schemaRules_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_schemaRules_SelectAllAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieve all records from gp_schemaRules_SelectAll table and fill them in the gp_schemaRules_SelectAllDataSet dataset
		/// </summary> 
		public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.gp_schemaRules_SelectAllDataSet dataSetFill)
		{
			m_gp_schemaRules_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the row count the adapter reports from the fill.
			return m_gp_schemaRules_SelectAllAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Retrieves rows from gp_schemaRules_SelectAll given the specified by-id column/s value
		/// and fills them in the gp_schemaRules_SelectAllDataSet dataset
		/// </summary>
		public virtual int GetByNameAndOwner(CYVETO.SQLAuditor.RAD.Data.gp_schemaRules_SelectAllDataSet dataSetFill, string Name, string Owner)
		{
			m_gp_schemaRules_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// The key is the Name and Owner pair, both strings, passed to the adapter in that
			// order.
			return m_gp_schemaRules_SelectAllAdapter.FillByNameAndOwner(dataSetFill, Name, Owner);
		}

		/// <summary>
		/// Retreieves all records from gp_schemaRules_SelectAll given a query and fills them in the dataset
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_gp_schemaRules_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// The query definition is passed straight to the adapter, and any DataSet can be
			// filled.
			return m_gp_schemaRules_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}
#pragma warning restore 1591
