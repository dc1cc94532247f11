using System.Data.SqlClient;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <DataAdapter>
	///		viewschemaDatabasesDataAdapter offers basic services for Persisting and fetching the viewschemaDatabases table, contained
	///		in the AuditorDB database.
	/// </DataAdapter>
	public class viewschemaDatabasesDataAdapter : viewschemaDatabasesDataAdapterBase
	{
		#region Constructors

        /// <summary>
        /// Creates a new viewschemaDatabasesDataAdapter, that shares the database connection and transaction
        /// with all other DataObjectBase's/DataAccessObjects.
        /// </summary>
        /// <param name="dbconnection"></param>
		public viewschemaDatabasesDataAdapter(DatabaseConnection dbconnection)
            : base(dbconnection)
		{
		}
		
        /// <summary>
        /// Creates a new viewschemaDatabasesDataAdapter with its own independent database connection and transaction
        /// </summary>
        public viewschemaDatabasesDataAdapter()
            : base()
		{
		}

		#endregion
		#region Shared Methods

		// Return a single, shared instance of the class, because it is typically used
		// to access data as a utility.
        private static viewschemaDatabasesDataAdapter m_Instance;

        /// <summary>
        /// Gets an Instance of the viewschemaDatabasesDataAdapter, which has its own
        /// connection and transaction objects.
        /// </summary>
        public static viewschemaDatabasesDataAdapter Instance
		{
			get
			{
				// Never null once the type is touched, because the static constructor assigns it
				// before any static member is read.
				return m_Instance;
			}
		}

		static viewschemaDatabasesDataAdapter()
		{
			// The static constructor runs once per application domain, so every caller of Instance
			// shares this one adapter and its own connection; concurrent callers share its
			// commands and connection state too.
			m_Instance = new viewschemaDatabasesDataAdapter();
		}

		#endregion
	}
}
