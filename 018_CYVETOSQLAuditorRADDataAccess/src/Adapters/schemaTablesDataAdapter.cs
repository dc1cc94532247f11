using System.Data.SqlClient;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <DataAdapter>
	///		schemaTablesDataAdapter offers basic services for Persisting and fetching the schemaTables table, contained
	///		in the AuditorDB database.
	/// </DataAdapter>
	public class schemaTablesDataAdapter : schemaTablesDataAdapterBase
	{
		#region Constructors

        /// <summary>
        /// Creates a new schemaTablesDataAdapter, that shares the database connection and transaction
        /// with all other DataObjectBase's/DataAccessObjects.
        /// </summary>
        /// <param name="dbconnection"></param>
		public schemaTablesDataAdapter(DatabaseConnection dbconnection)
            : base(dbconnection)
		{
		}
		
        /// <summary>
        /// Creates a new schemaTablesDataAdapter with its own independent database connection and transaction
        /// </summary>
        public schemaTablesDataAdapter()
            : base()
		{
		}

		#endregion
		#region Shared Methods

		// Return a single, shared instance of the class, because it is typically used
		// to access data as a utility.
        private static schemaTablesDataAdapter m_Instance;

        /// <summary>
        /// Gets an Instance of the schemaTablesDataAdapter, which has its own
        /// connection and transaction objects.
        /// </summary>
        public static schemaTablesDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}

		static schemaTablesDataAdapter()
		{
			m_Instance = new schemaTablesDataAdapter();
		}

		#endregion
	}
}
