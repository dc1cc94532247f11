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
	///<summary>
	///A general service class used to Select table data from gp_schemaTables
	///</summary>
	public abstract partial class gp_schemaTables_SelectAllServiceBase : BusinessServiceObject {
		protected gp_schemaTables_SelectAllDataAdapter m_gp_schemaTables_SelectAllAdapter;

		///<summary>
		///A default constructor that uses a newly created connection object.
		///</summary>
		public gp_schemaTables_SelectAllServiceBase() {
			// The default constructor gives this service its own connection. It builds it from the
			// factory that CreateDataObjectFactory supplies.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter is bound to the same connection object. Fill and update calls therefore
			// go through the service's connection.
			m_gp_schemaTables_SelectAllAdapter = new gp_schemaTables_SelectAllDataAdapter(DbConnection);
		}


		///<summary>
		///A constructor that uses the database connection object passed in as the connection to be used.
		///</summary>
		///<param name="connection">A database connection object that should be used.</param>
		public gp_schemaTables_SelectAllServiceBase(DatabaseConnection connection) {
			// The caller's connection and its transaction are adopted here. Work done by this
			// service then commits or rolls back with the caller's other work.
			UseConnectionAndTransaction(connection);
			// The adapter is given the caller's connection directly. The service and the adapter
			// start out on the same connection.
			m_gp_schemaTables_SelectAllAdapter = new gp_schemaTables_SelectAllDataAdapter(connection);
		}

		///<summary>
		///Create a new data object factory.
		/// must return the relevant factory here.
		///</summary>
		///<returns>A new instance of a factory of classes derived from <see cref="RAD.AppFramework.Data.DatabaseAccessObjectFactory"/></returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory()
		{
			// Every service returns the shared factory. All services therefore create connections
			// of one kind.
			return CommonFactory.CreateDataObjectFactory();
        }

		///<summary>
		/// Updates the data in the database with the data contained in the provided dataset
		///</summary>
		///<param name="dataSetUpdate"><see cref="CYVETO.SQLAuditor.RAD.Data.gp_schemaTables_SelectAllDataSet"/> containing the data to be updated in the database</param>
		///<returns>Count of rows updated</returns>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_schemaTables_SelectAllDataSet dataSetUpdate){
			// The adapter is rebound before each call. A connection or transaction set on the
			// service after construction then reaches the adapter.
			m_gp_schemaTables_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the adapter's count of rows written. Zero means no changed rows were sent.
			return m_gp_schemaTables_SelectAllAdapter.Update(dataSetUpdate);
		}

		///<summary>
		///Select a dataset contains all records in table 
		///</summary>
		///<param name="dataSetFill"><see cref="CYVETO.SQLAuditor.RAD.Data.gp_schemaTables_SelectAllDataSet"/> to be populated by the service</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetAll (CYVETO.SQLAuditor.RAD.Data.gp_schemaTables_SelectAllDataSet dataSetFill){
				// The adapter is rebound as in UpdateDataSet, so reads join any current
				// transaction.
				m_gp_schemaTables_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
				return m_gp_schemaTables_SelectAllAdapter.Fill(dataSetFill);
			}


			///<summary>
		///Select a dataset based on the primary key 
		///</summary>
		///<param name="dataSetFill"><see cref="CYVETO.SQLAuditor.RAD.Data.gp_schemaTables_SelectAllDataSet"/> to be populated by the service</param>
		///<param name="Owner">Owner</param>
		///<param name="Name">Name</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetByOwnerAndName (CYVETO.SQLAuditor.RAD.Data.gp_schemaTables_SelectAllDataSet dataSetFill, string Owner, string Name){
				m_gp_schemaTables_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
				// Owner comes before Name here. The defaults service takes Name before Owner, so
				// check the order when switching between them.
				return m_gp_schemaTables_SelectAllAdapter.FillByOwnerAndName(dataSetFill, Owner, Name);
			}


			///<summary>
		///Returns all records in table whose gp_schemaTables_SelectAll columns match the specified query defintion.
		///</summary>
		///<param name="dataSetFill"><see cref="System.Data.DataSet"/> the object to be filled by the service</param>
		///<param name="queryDefinition"><see cref="RAD.AppFramework.QueryObjects.Query"/> The query definition used to determine the results.</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) {
			// The query definition is passed unchanged to the adapter. Any filtering is done
			// there.
			m_gp_schemaTables_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);					
			return m_gp_schemaTables_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
