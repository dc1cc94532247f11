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
	///A general service class used to Select table data from gp_schemaIndexes
	///</summary>
	public abstract partial class gp_schemaIndexes_SelectAllServiceBase : BusinessServiceObject {
		protected gp_schemaIndexes_SelectAllDataAdapter m_gp_schemaIndexes_SelectAllAdapter;

		///<summary>
		///A default constructor that uses a newly created connection object.
		///</summary>
		public gp_schemaIndexes_SelectAllServiceBase() {
			// The default constructor gives this service its own connection. It builds it from the
			// factory that CreateDataObjectFactory supplies.
			DbConnection = new DatabaseConnection(DataObjectFactory.CreateConnection());
			// The adapter shares the service's connection object.
			m_gp_schemaIndexes_SelectAllAdapter = new gp_schemaIndexes_SelectAllDataAdapter(DbConnection);
		}


		///<summary>
		///A constructor that uses the database connection object passed in as the connection to be used.
		///</summary>
		///<param name="connection">A database connection object that should be used.</param>
		public gp_schemaIndexes_SelectAllServiceBase(DatabaseConnection connection) {
			// The caller's connection and transaction are adopted, so this work joins the caller's
			// transaction.
			UseConnectionAndTransaction(connection);
			m_gp_schemaIndexes_SelectAllAdapter = new gp_schemaIndexes_SelectAllDataAdapter(connection);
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
		///<param name="dataSetUpdate"><see cref="CYVETO.SQLAuditor.RAD.Data.gp_schemaIndexes_SelectAllDataSet"/> containing the data to be updated in the database</param>
		///<returns>Count of rows updated</returns>
		public virtual int UpdateDataSet(CYVETO.SQLAuditor.RAD.Data.gp_schemaIndexes_SelectAllDataSet dataSetUpdate){
			// The adapter is rebound before every call. A connection or transaction set on the
			// service later is then honoured.
			m_gp_schemaIndexes_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
			// Returns the number of rows the adapter wrote.
			return m_gp_schemaIndexes_SelectAllAdapter.Update(dataSetUpdate);
		}

		///<summary>
		///Select a dataset contains all records in table 
		///</summary>
		///<param name="dataSetFill"><see cref="CYVETO.SQLAuditor.RAD.Data.gp_schemaIndexes_SelectAllDataSet"/> to be populated by the service</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetAll (CYVETO.SQLAuditor.RAD.Data.gp_schemaIndexes_SelectAllDataSet dataSetFill){
				// Rebinding here lets reads run inside any shared transaction.
				m_gp_schemaIndexes_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
				return m_gp_schemaIndexes_SelectAllAdapter.Fill(dataSetFill);
			}


			///<summary>
		///Select a dataset based on the primary key 
		///</summary>
		///<param name="dataSetFill"><see cref="CYVETO.SQLAuditor.RAD.Data.gp_schemaIndexes_SelectAllDataSet"/> to be populated by the service</param>
		///<param name="ObjectType">ObjectType</param>
		///<param name="ObjectOwner">ObjectOwner</param>
		///<param name="ObjectName">ObjectName</param>
		///<param name="Name">Name</param>
		///<param name="ColumnName">ColumnName</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName (CYVETO.SQLAuditor.RAD.Data.gp_schemaIndexes_SelectAllDataSet dataSetFill, string ObjectType, string ObjectOwner, string ObjectName, string Name, string ColumnName){
				// All five values together form the key, and they must be passed in this order.
				// For one index, the index name and the column name both vary from row to row.
				m_gp_schemaIndexes_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);
				// The arguments are passed through in the same order as the parameters. Swapping
				// two string arguments still compiles but matches different rows.
				return m_gp_schemaIndexes_SelectAllAdapter.FillByObjectTypeAndObjectOwnerAndObjectNameAndNameAndColumnName(dataSetFill, ObjectType, ObjectOwner, ObjectName, Name, ColumnName);
			}


			///<summary>
		///Returns all records in table whose gp_schemaIndexes_SelectAll columns match the specified query defintion.
		///</summary>
		///<param name="dataSetFill"><see cref="System.Data.DataSet"/> the object to be filled by the service</param>
		///<param name="queryDefinition"><see cref="RAD.AppFramework.QueryObjects.Query"/> The query definition used to determine the results.</param>
		///<returns>Count of rows returned</returns>
		public virtual int GetByQuery(DataSet dataSetFill, global::RAD.AppFramework.QueryObjects.Query queryDefinition) {
			// The query definition is passed unchanged to the adapter.
			m_gp_schemaIndexes_SelectAllAdapter.UseConnectionAndTransaction(DbConnection);					
			return m_gp_schemaIndexes_SelectAllAdapter.FillByQuery(dataSetFill, queryDefinition);
		}

	}
}
