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
	public abstract partial class schemaVersionServiceBase : BusinessServiceObject {
		protected schemaVersionDataAdapter m_schemaVersionAdapter;

		///<summary>
		///A default constructor that uses a newly created connection object.
		///</summary>
		public schemaVersionServiceBase() {
			// The default constructor gives this service its own connection. It builds it from the
			// factory that CreateDataObjectFactory supplies.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter shares the service's connection object.
			m_schemaVersionAdapter = new schemaVersionDataAdapter(DbConnection);
		}


		///<summary>
		///A constructor that uses the database connection object passed in as the connection to be used.
		///</summary>
		///<param name="connection">A database connection object that should be used.</param>
		public schemaVersionServiceBase(DatabaseConnection connection) {
			// The caller's connection and transaction are adopted, so version changes commit with
			// the caller's other work.
			UseConnectionAndTransaction(connection);
			m_schemaVersionAdapter = new schemaVersionDataAdapter(connection);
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
		///<param name="dataSetUpdate"><see cref="CYVETO.SQLAuditor.RAD.Data.schemaVersionDataSet"/> containing the data to be updated in the database</param>
		///<returns>Count of rows updated</returns>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.schemaVersionDataSet dataSetUpdate){
			// The adapter is rebound before every call. A connection or transaction set on the
			// service later is then honoured.
			m_schemaVersionAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the number of rows the adapter wrote.
			return m_schemaVersionAdapter.Update(dataSetUpdate);
		}

		///<summary>
		///Select a dataset contains all records in table 
		///</summary>
		///<param name="dataSetFill"><see cref="CYVETO.SQLAuditor.RAD.Data.schemaVersionDataSet"/> to be populated by the service</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetAll (CYVETO.SQLAuditor.RAD.Data.schemaVersionDataSet dataSetFill){
				// Rebinding here lets reads run inside any shared transaction.
				m_schemaVersionAdapter.UseConnectionAndTransaction(DbConnection);
				return m_schemaVersionAdapter.Fill(dataSetFill);
			}


			///<summary>
		///Select a dataset based on the primary key 
		///</summary>
		///<param name="dataSetFill"><see cref="CYVETO.SQLAuditor.RAD.Data.schemaVersionDataSet"/> to be populated by the service</param>
		///<param name="id">id</param>
		///<param name="schema_ver">schema_ver</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetByidAndschema_ver (CYVETO.SQLAuditor.RAD.Data.schemaVersionDataSet dataSetFill, int id, int schema_ver){
				// The key is the pair of id and schema_ver, both integers. Both must match, in
				// this order.
				m_schemaVersionAdapter.UseConnectionAndTransaction(DbConnection);
				return m_schemaVersionAdapter.FillByidAndschema_ver(dataSetFill, id, schema_ver);
			}


			///<summary>
		///Returns all records in table whose schemaVersion columns match the specified query defintion.
		///</summary>
		///<param name="dataSetFill"><see cref="System.Data.DataSet"/> the object to be filled by the service</param>
		///<param name="queryDefinition"><see cref="RAD.AppFramework.QueryObjects.Query"/> The query definition used to determine the results.</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) {
			// The query definition is passed unchanged to the adapter.
			m_schemaVersionAdapter.UseConnectionAndTransaction(DbConnection);					
			return m_schemaVersionAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
