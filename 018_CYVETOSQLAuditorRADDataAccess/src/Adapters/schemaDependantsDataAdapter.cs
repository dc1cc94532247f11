using System.Data.SqlClient;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <DataAdapter>
	///		schemaDependantsDataAdapter offers basic services for Persisting and fetching the schemaDependants table, contained
	///		in the AuditorDB database.
	/// </DataAdapter>
	public class schemaDependantsDataAdapter : schemaDependantsDataAdapterBase
	{
		#region Constructors

        /// <summary>
        /// Creates a new schemaDependantsDataAdapter, that shares the database connection and transaction
        /// with all other DataObjectBase's/DataAccessObjects.
        /// </summary>
        /// <param name="dbconnection"></param>
		public schemaDependantsDataAdapter(DatabaseConnection dbconnection)
            : base(dbconnection)
		{
		}
		
        /// <summary>
        /// Creates a new schemaDependantsDataAdapter with its own independent database connection and transaction
        /// </summary>
        public schemaDependantsDataAdapter()
            : base()
		{
		}

		#endregion
		#region Shared Methods

		// Return a single, shared instance of the class, because it is typically used
		// to access data as a utility.
        private static schemaDependantsDataAdapter m_Instance;

        /// <summary>
        /// Gets an Instance of the schemaDependantsDataAdapter, which has its own
        /// connection and transaction objects.
        /// </summary>
        public static schemaDependantsDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}

		static schemaDependantsDataAdapter()
		{
			m_Instance = new schemaDependantsDataAdapter();
		}

		#endregion
	}
}
