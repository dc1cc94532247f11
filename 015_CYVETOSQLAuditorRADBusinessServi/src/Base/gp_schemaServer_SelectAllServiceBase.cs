#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	
	
	/// <summary>
	/// The base class for <see cref="gp_schemaServer_SelectAllService"/> that
	/// represents the Service object for the business entity gp_schemaServer_SelectAll.
	/// </summary>
	public abstract partial class gp_schemaServer_SelectAllServiceBase : global::RAD.AppFramework.BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaServer_SelectAllDataAdapter m_gp_schemaServer_SelectAllAdapter;
		public gp_schemaServer_SelectAllServiceBase() : base()
		{
			// Creates a private connection from the data object factory, and the adapter gets that
			// same connection instance.
			DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(DataObjectFactory.CreateConnection());
			m_gp_schemaServer_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaServer_SelectAllDataAdapter(DbConnection);
		}

		public gp_schemaServer_SelectAllServiceBase(global::RAD.AppFramework.Data.DatabaseConnection connection) : base()
		{
			// Uses the supplied connection and its transaction, so this service's reads and writes
			// happen inside the caller's unit of work.
			UseConnectionAndTransaction(connection);
			m_gp_schemaServer_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaServer_SelectAllDataAdapter(connection);
		}

		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Store any changes in the dataset to the database
		/// </summary>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_schemaServer_SelectAllDataSet dataSetUpdate)
		{
			// The adapter is bound to the current DbConnection on every call, so if the service's
			// connection or transaction changes, the next call follows the change.
			m_gp_schemaServer_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_schemaServer_SelectAllAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieve all records from gp_schemaServer_SelectAll table and fill them in the gp_schemaServer_SelectAllDataSet dataset
		/// </summary> 
		public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.gp_schemaServer_SelectAllDataSet dataSetFill)
		{
			m_gp_schemaServer_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the row count the adapter reports from the fill.
			return m_gp_schemaServer_SelectAllAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Retrieves rows from gp_schemaServer_SelectAll given the specified by-id column/s value
		/// and fills them in the gp_schemaServer_SelectAllDataSet dataset
		/// </summary>
		public virtual int GetByServerName(CYVETO.SQLAuditor.RAD.Data.gp_schemaServer_SelectAllDataSet dataSetFill, string ServerName)
		{
			m_gp_schemaServer_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Selects by the ServerName key, which is passed as a string exactly as given; the
			// return value is the number of rows filled.
			return m_gp_schemaServer_SelectAllAdapter.FillByServerName(dataSetFill, ServerName);
		}

		/// <summary>
		/// Retreieves all records from gp_schemaServer_SelectAll given a query and fills them in the dataset
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_gp_schemaServer_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// The query definition goes to the adapter unchanged, and any DataSet may receive the
			// rows.
			return m_gp_schemaServer_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}
#pragma warning restore 1591
