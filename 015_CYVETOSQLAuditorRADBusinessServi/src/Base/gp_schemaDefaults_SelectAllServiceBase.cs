#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	
	
	/// <summary>
	/// The base class for <see cref="gp_schemaDefaults_SelectAllService"/> that
	/// represents the Service object for the business entity gp_schemaDefaults_SelectAll.
	/// </summary>
	public abstract partial class gp_schemaDefaults_SelectAllServiceBase : global::RAD.AppFramework.BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaDefaults_SelectAllDataAdapter m_gp_schemaDefaults_SelectAllAdapter;
		public gp_schemaDefaults_SelectAllServiceBase() : base()
		{
			// Creates this service's own connection through the factory and passes the same
			// instance to the adapter, so both share one connection.
			DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(DataObjectFactory.CreateConnection());
			m_gp_schemaDefaults_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaDefaults_SelectAllDataAdapter(DbConnection);
		}

		public gp_schemaDefaults_SelectAllServiceBase(global::RAD.AppFramework.Data.DatabaseConnection connection) : base()
		{
			// Joins the caller's connection and transaction, so a rollback by the caller also
			// undoes changes saved through this service.
			UseConnectionAndTransaction(connection);
			m_gp_schemaDefaults_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_schemaDefaults_SelectAllDataAdapter(connection);
		}

		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Store any changes in the dataset to the database
		/// </summary>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_schemaDefaults_SelectAllDataSet dataSetUpdate)
		{
			// Rebinds the adapter before each operation, so it always runs on the connection and
			// transaction the service currently holds.
			m_gp_schemaDefaults_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_schemaDefaults_SelectAllAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieve all records from gp_schemaDefaults_SelectAll table and fill them in the gp_schemaDefaults_SelectAllDataSet dataset
		/// </summary> 
		public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.gp_schemaDefaults_SelectAllDataSet dataSetFill)
		{
			m_gp_schemaDefaults_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the row count the adapter reports from the fill.
			return m_gp_schemaDefaults_SelectAllAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Retrieves rows from gp_schemaDefaults_SelectAll given the specified by-id column/s value
		/// and fills them in the gp_schemaDefaults_SelectAllDataSet dataset
		/// </summary>
		public virtual int GetByNameAndOwner(CYVETO.SQLAuditor.RAD.Data.gp_schemaDefaults_SelectAllDataSet dataSetFill, string Name, string Owner)
		{
			m_gp_schemaDefaults_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// The key has two parts: Name and Owner are both passed to the adapter, in that order,
			// to pick out the rows.
			return m_gp_schemaDefaults_SelectAllAdapter.FillByNameAndOwner(dataSetFill, Name, Owner);
		}

		/// <summary>
		/// Retreieves all records from gp_schemaDefaults_SelectAll given a query and fills them in the dataset
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_gp_schemaDefaults_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// The query definition is passed to the adapter unchanged, and the target can be any
			// DataSet.
			return m_gp_schemaDefaults_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}
#pragma warning restore 1591
