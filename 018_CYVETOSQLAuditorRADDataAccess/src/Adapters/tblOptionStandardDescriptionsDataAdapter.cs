using System.Data.SqlClient;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <DataAdapter>
	///		tblOptionStandardDescriptionsDataAdapter offers basic services for Persisting and fetching the tblOptionStandardDescriptions table, contained
	///		in the AuditorDB database.
	/// </DataAdapter>
	public class tblOptionStandardDescriptionsDataAdapter : tblOptionStandardDescriptionsDataAdapterBase
	{
		#region Constructors

        /// <summary>
        /// Creates a new tblOptionStandardDescriptionsDataAdapter, that shares the database connection and transaction
        /// with all other DataObjectBase's/DataAccessObjects.
        /// </summary>
        /// <param name="dbconnection"></param>
		public tblOptionStandardDescriptionsDataAdapter(DatabaseConnection dbconnection)
            : base(dbconnection)
		{
		}
		
        /// <summary>
        /// Creates a new tblOptionStandardDescriptionsDataAdapter with its own independent database connection and transaction
        /// </summary>
        public tblOptionStandardDescriptionsDataAdapter()
            : base()
		{
		}

		#endregion
		#region Shared Methods

		// Return a single, shared instance of the class, because it is typically used
		// to access data as a utility.
        private static tblOptionStandardDescriptionsDataAdapter m_Instance;

        /// <summary>
        /// Gets an Instance of the tblOptionStandardDescriptionsDataAdapter, which has its own
        /// connection and transaction objects.
        /// </summary>
        public static tblOptionStandardDescriptionsDataAdapter Instance
		{
			get
			{
				// One adapter for the whole application domain; callers that need a shared
				// transaction must construct their own with a DatabaseConnection.
				return m_Instance;
			}
		}

		static tblOptionStandardDescriptionsDataAdapter()
		{
			// Built with the parameterless constructor, so the shared instance never joins a
			// caller's transaction.
			m_Instance = new tblOptionStandardDescriptionsDataAdapter();
		}

		#endregion
	}
}
