using CYVETO.SQLAuditor.RAD.Common;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base
{
	/// <DataAdapter>
	///		viewschemaDatabasesDataAdapter offers basic services for Persisting and fetching the viewschemaDatabases table, contained
	///		in the AuditorDB database.
	/// </DataAdapter>
	public abstract class viewschemaDatabasesDataAdapterBase : DataAccessObject
	{
		#region Constructors
		
        /// <summary>
        /// Creates a new viewschemaDatabasesDataAdapterBase using the specified database connection.
        /// </summary>
		protected viewschemaDatabasesDataAdapterBase(DatabaseConnection dbconnection):this()
		{
			// This() runs first, so the mappings and flags are set before the shared connection
			// and transaction are attached.
			UseConnectionAndTransaction(dbconnection);
		}

		/// <summary>
        /// Creates a new viewschemaDatabasesDataAdapterBase
        /// </summary>
        public viewschemaDatabasesDataAdapterBase() : base()
		{
			// Insert, update and delete are switched off, so this adapter is read-only and needs
			// no command names for them.
			HasInsert = false;
            HasUpdate = false;
            HasDelete = false;

            // Maps the default result-set name "Table" to "viewschemaDatabases", so filled rows
            // land in a DataTable of that name rather than one called "Table".
            Adapter.TableMappings.Add("Table", "viewschemaDatabases");
		}
		#endregion

		#region DataObjectFactory implementation

		/// <summary>
		/// This method creates a DatabaseAccessObjectFactory for the selected Data Source.
		/// </summary>
		/// <returns>DatabaseAccessObjectFactory</returns>
		protected override DatabaseAccessObjectFactory CreateDataObjectFactory() 
		{
			return CommonFactory.CreateDataObjectFactory();
		}

		#endregion
	}
}
