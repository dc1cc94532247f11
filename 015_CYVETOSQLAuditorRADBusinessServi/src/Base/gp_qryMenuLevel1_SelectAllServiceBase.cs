#pragma warning disable 1591

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base
{
	
	
	/// <summary>
	/// The base class for <see cref="gp_qryMenuLevel1_SelectAllService"/> that
	/// represents the Service object for the business entity gp_qryMenuLevel1_SelectAll.
	/// </summary>
	public abstract partial class gp_qryMenuLevel1_SelectAllServiceBase : global::RAD.AppFramework.BusinessServiceObject
	{
		protected CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_qryMenuLevel1_SelectAllDataAdapter m_gp_qryMenuLevel1_SelectAllAdapter;
		public gp_qryMenuLevel1_SelectAllServiceBase() : base()
		{
			// Creates a connection from the data object factory, and the adapter is built on that
			// same connection.
			DbConnection = new global::RAD.AppFramework.Data.DatabaseConnection(DataObjectFactory.CreateConnection());
			m_gp_qryMenuLevel1_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_qryMenuLevel1_SelectAllDataAdapter(DbConnection);
		}

		public gp_qryMenuLevel1_SelectAllServiceBase(global::RAD.AppFramework.Data.DatabaseConnection connection) : base()
		{
			// Takes part in the caller's connection and transaction, so this service's work
			// commits or rolls back together with the caller's.
			UseConnectionAndTransaction(connection);
			m_gp_qryMenuLevel1_SelectAllAdapter = new CYVETO.SQLAuditor.RAD.DataAccess.Adapters.gp_qryMenuLevel1_SelectAllDataAdapter(connection);
		}

		protected override global::RAD.AppFramework.Data.DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CYVETO.SQLAuditor.RAD.Common.CommonFactory.CreateDataObjectFactory();
		}

		/// <summary>
		/// Store any changes in the dataset to the database
		/// </summary>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_qryMenuLevel1_SelectAllDataSet dataSetUpdate)
		{
			// Every call first binds the adapter to the current DbConnection, so a connection or
			// transaction assigned later is still used.
			m_gp_qryMenuLevel1_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			return m_gp_qryMenuLevel1_SelectAllAdapter.Update(dataSetUpdate);
		}

		/// <summary>
		/// Retrieve all records from gp_qryMenuLevel1_SelectAll table and fill them in the gp_qryMenuLevel1_SelectAllDataSet dataset
		/// </summary> 
		public virtual int GetAll(CYVETO.SQLAuditor.RAD.Data.gp_qryMenuLevel1_SelectAllDataSet dataSetFill)
		{
			m_gp_qryMenuLevel1_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the row count the adapter reports from the fill.
			return m_gp_qryMenuLevel1_SelectAllAdapter.Fill(dataSetFill);
		}

		/// <summary>
		/// Retrieves rows from gp_qryMenuLevel1_SelectAll given the specified by-id column/s value
		/// and fills them in the gp_qryMenuLevel1_SelectAllDataSet dataset
		/// </summary>
		public virtual int GetByMenuID(CYVETO.SQLAuditor.RAD.Data.gp_qryMenuLevel1_SelectAllDataSet dataSetFill, int MenuID)
		{
			m_gp_qryMenuLevel1_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Unlike the string keys in the other services, MenuID is an int, and it is passed to
			// the adapter as given.
			return m_gp_qryMenuLevel1_SelectAllAdapter.FillByMenuID(dataSetFill, MenuID);
		}

		/// <summary>
		/// Retreieves all records from gp_qryMenuLevel1_SelectAll given a query and fills them in the dataset
		/// </summary>
		public virtual int GetByQuery(System.Data.DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition)
		{
			m_gp_qryMenuLevel1_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// The query definition goes to the adapter unchanged, and the result fills whatever
			// DataSet the caller supplies.
			return m_gp_qryMenuLevel1_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}
	}
}
#pragma warning restore 1591
