#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	
	
	/// <summary>
	/// The base class for <see cref="viewschemaVersionTempService"/> that
	/// represents the Service object for the business entity viewschemaVersionTemp.
	/// </summary>
	public abstract partial class viewschemaVersionTempServiceBase : global::RAD.AppFramework.BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.viewschemaVersionTempDataAdapter m_viewschemaVersionTempAdapter;
		public viewschemaVersionTempServiceBase() : base()
		{
			// Creates its own connection through the data object factory and gives the adapter
			// that same instance.
			DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(DataObjectFactory.CreateConnection());
			m_viewschemaVersionTempAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.viewschemaVersionTempDataAdapter(DbConnection);
		}

		public viewschemaVersionTempServiceBase(global::RAD.AppFramework.Data.DatabaseConnection connection) : base()
		{
			// Takes part in the supplied connection and transaction, so its changes commit or roll
			// back together with the caller's.
			UseConnectionAndTransaction(connection);
			m_viewschemaVersionTempAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.viewschemaVersionTempDataAdapter(connection);
		}

		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Store any changes in the dataset to the database
		/// </summary>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.viewschemaVersionTempDataSet dataSetUpdate)
		{
			// The adapter is rebound on each call, so it follows any change to the service's
			// connection or transaction made after construction.
			m_viewschemaVersionTempAdapter.UseConnectionAndTransaction(DbConnection);
			return m_viewschemaVersionTempAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieve all records from viewschemaVersionTemp table and fill them in the viewschemaVersionTempDataSet dataset
		/// </summary> 
		public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.viewschemaVersionTempDataSet dataSetFill)
		{
			m_viewschemaVersionTempAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the row count the adapter reports from the fill.
			return m_viewschemaVersionTempAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Retrieves rows from viewschemaVersionTemp given the specified by-id column/s value
		/// and fills them in the viewschemaVersionTempDataSet dataset
		/// </summary>
		public virtual int GetByidAndschema_ver(CYVETO.SQLAuditor.RAD.Data.viewschemaVersionTempDataSet dataSetFill, int id, int schema_ver)
		{
			m_viewschemaVersionTempAdapter.UseConnectionAndTransaction(DbConnection);
			// The key is two ints, id and schema_ver, passed to the adapter in that order;
			// swapping them would select a different row.
			return m_viewschemaVersionTempAdapter.FillByidAndschema_ver(dataSetFill, id, schema_ver);
		}

		/// <summary>
		/// Retreieves all records from viewschemaVersionTemp given a query and fills them in the dataset
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_viewschemaVersionTempAdapter.UseConnectionAndTransaction(DbConnection);
			// The query definition goes to the adapter unchanged, and any DataSet may receive the
			// rows.
			return m_viewschemaVersionTempAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}
#pragma warning restore 1591
