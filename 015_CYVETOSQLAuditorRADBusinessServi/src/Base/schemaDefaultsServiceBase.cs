using System.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService.Base {
	public abstract partial class schemaDefaultsServiceBase : BusinessServiceObject {
		protected schemaDefaultsDataAdapter m_schemaDefaultsAdapter;

		///<summary>
		///A default constructor that uses a newly created connection object.
		///</summary>
		public schemaDefaultsServiceBase() {
			// The default constructor gives this service its own connection. It builds it from the
			// factory that CreateDataObjectFactory supplies.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter shares the service's connection object.
			m_schemaDefaultsAdapter = new schemaDefaultsDataAdapter(DbConnection);
		}


		///<summary>
		///A constructor that uses the database connection object passed in as the connection to be used.
		///</summary>
		///<param name="connection">A database connection object that should be used.</param>
		public schemaDefaultsServiceBase(DatabaseConnection connection) {
			// The caller's connection and transaction are adopted, so this work joins the caller's
			// transaction.
			UseConnectionAndTransaction(connection);
			m_schemaDefaultsAdapter = new schemaDefaultsDataAdapter(connection);
		}

		///<summary>
		///Create a new data object factory.
		/// must return the relevant factory here.
		///</summary>
		///<returns>A new instance of a factory of classes derived from <see cref="RAD.AppFramework.Data.DatabaseAccessObjectFactory"/></returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			return CommonFactory.CreateDataObjectFactory();
        }

		///<summary>
		/// Updates the data in the database with the data contained in the provided dataset
		///</summary>
		///<param name="dataSetUpdate"><see cref="CYVETO.SQLAuditor.RAD.Data.schemaDefaultsDataSet"/> containing the data to be updated in the database</param>
		///<returns>Count of rows updated</returns>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.schemaDefaultsDataSet dataSetUpdate){
			// The adapter is rebound before every call. A connection or transaction set on the
			// service later is then honoured.
			m_schemaDefaultsAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the number of rows the adapter wrote.
			return m_schemaDefaultsAdapter.Update(dataSetUpdate);
		}

		///<summary>
		///Select a dataset contains all records in table 
		///</summary>
		///<param name="dataSetFill"><see cref="CYVETO.SQLAuditor.RAD.Data.schemaDefaultsDataSet"/> to be populated by the service</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetAll (CYVETO.SQLAuditor.RAD.Data.schemaDefaultsDataSet dataSetFill){
				// Rebinding here lets reads run inside any shared transaction.
				m_schemaDefaultsAdapter.UseConnectionAndTransaction(DbConnection);
				return m_schemaDefaultsAdapter.Fill(dataSetFill);
			}


			///<summary>
		///Select a dataset based on the primary key 
		///</summary>
		///<param name="dataSetFill"><see cref="CYVETO.SQLAuditor.RAD.Data.schemaDefaultsDataSet"/> to be populated by the service</param>
		///<param name="Name">Name</param>
		///<param name="Owner">Owner</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetByNameAndOwner (CYVETO.SQLAuditor.RAD.Data.schemaDefaultsDataSet dataSetFill, string Name, string Owner){
				// Name comes before Owner here, the reverse of the tables service. Both are
				// strings, so a swapped call still compiles.
				m_schemaDefaultsAdapter.UseConnectionAndTransaction(DbConnection);
				return m_schemaDefaultsAdapter.FillByNameAndOwner(dataSetFill, Name, Owner);
			}


			///<summary>
		///Returns all records in table whose schemaDefaults columns match the specified query defintion.
		///</summary>
		///<param name="dataSetFill"><see cref="System.Data.DataSet"/> the object to be filled by the service</param>
		///<param name="queryDefinition"><see cref="RAD.AppFramework.QueryObjects.Query"/> The query definition used to determine the results.</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) {
			// The query definition is passed unchanged to the adapter.
			m_schemaDefaultsAdapter.UseConnectionAndTransaction(DbConnection);					
			return m_schemaDefaultsAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
