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
	public abstract partial class viewtblRuleExceptServiceBase : BusinessServiceObject {
		protected viewtblRuleExceptDataAdapter m_viewtblRuleExceptAdapter;

		///<summary>
		///A default constructor that uses a newly created connection object.
		///</summary>
		public viewtblRuleExceptServiceBase() {
			// The default constructor gives this service its own connection. It builds it from the
			// factory that CreateDataObjectFactory supplies.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter shares the service's connection object.
			m_viewtblRuleExceptAdapter = new viewtblRuleExceptDataAdapter(DbConnection);
		}


		///<summary>
		///A constructor that uses the database connection object passed in as the connection to be used.
		///</summary>
		///<param name="connection">A database connection object that should be used.</param>
		public viewtblRuleExceptServiceBase(DatabaseConnection connection) {
			// The caller's connection and transaction are adopted, so reads and writes join the
			// caller's transaction.
			UseConnectionAndTransaction(connection);
			m_viewtblRuleExceptAdapter = new viewtblRuleExceptDataAdapter(connection);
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
		///<param name="dataSetUpdate"><see cref="CYVETO.SQLAuditor.RAD.Data.viewtblRuleExceptDataSet"/> containing the data to be updated in the database</param>
		///<returns>Count of rows updated</returns>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.viewtblRuleExceptDataSet dataSetUpdate){
			// The adapter is rebound before every call. A connection or transaction set on the
			// service later is then honoured.
			m_viewtblRuleExceptAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the number of rows the adapter wrote.
			return m_viewtblRuleExceptAdapter.Update(dataSetUpdate);
		}

		///<summary>
		///Select a dataset contains all records in table 
		///</summary>
		///<param name="dataSetFill"><see cref="CYVETO.SQLAuditor.RAD.Data.viewtblRuleExceptDataSet"/> to be populated by the service</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetAll (CYVETO.SQLAuditor.RAD.Data.viewtblRuleExceptDataSet dataSetFill){
				// Rebinding here lets reads run inside any shared transaction.
				m_viewtblRuleExceptAdapter.UseConnectionAndTransaction(DbConnection);
				return m_viewtblRuleExceptAdapter.Fill(dataSetFill);
			}


			///<summary>
		///Select a dataset based on the primary key 
		///</summary>
		///<param name="dataSetFill"><see cref="CYVETO.SQLAuditor.RAD.Data.viewtblRuleExceptDataSet"/> to be populated by the service</param>
		///<param name="ExceptID">ExceptID</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetByExceptID (CYVETO.SQLAuditor.RAD.Data.viewtblRuleExceptDataSet dataSetFill, string ExceptID){
				// ExceptID is a string key here, not a number.
				m_viewtblRuleExceptAdapter.UseConnectionAndTransaction(DbConnection);
				return m_viewtblRuleExceptAdapter.FillByExceptID(dataSetFill, ExceptID);
			}


			///<summary>
		///Returns all records in table whose viewtblRuleExcept columns match the specified query defintion.
		///</summary>
		///<param name="dataSetFill"><see cref="System.Data.DataSet"/> the object to be filled by the service</param>
		///<param name="queryDefinition"><see cref="RAD.AppFramework.QueryObjects.Query"/> The query definition used to determine the results.</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) {
			// The query definition is passed unchanged to the adapter.
			m_viewtblRuleExceptAdapter.UseConnectionAndTransaction(DbConnection);					
			return m_viewtblRuleExceptAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
