using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    /// <summary>
    /// Represents the System.Data.IDbDataAdapter derived object that is used to access the viewschemaKeys table in the database.
    /// </summary>
    public class viewschemaKeysDataAdapter : viewschemaKeysDataAdapterBase
    {
        /// <summary>
        /// Static member variables.
        /// </summary>
        private static viewschemaKeysDataAdapter m_Instance;

        #region Constructors

        /// <summary>
        /// Initializes a new instance of the viewschemaKeysDataAdapter class.
        /// </summary>
        /// <param name="dbconnection">An Open database connection to use for the data adapter.</param>
		public viewschemaKeysDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

        /// <summary>
        /// Initializes a new instance of the viewschemaKeysDataAdapter class.
        /// </summary>
		public viewschemaKeysDataAdapter()
		{
		}

        #endregion

        #region Properties

        /// <summary>
        /// Shared static instance of viewschemaKeysDataAdapter.
        /// </summary>
        public static viewschemaKeysDataAdapter Instance
        {
            // Every caller gets the same instance, and with it the same cached commands and
            // connection state.
            get
            {
                // Never null once the type is initialised, because the static constructor assigns
                // this field.
                return m_Instance;
            }
        }
		#endregion

		/// <summary>
		/// The CLR runs a static constructor once, before the first use of the type, so exactly one
		/// shared instance is created without any explicit locking.
		/// </summary>
		static viewschemaKeysDataAdapter() 
		{
			m_Instance = new viewschemaKeysDataAdapter();
		}
	}
}
