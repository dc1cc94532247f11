/*
 * Wraps the adapter derived from tblReservedWordSourceDataAdapterBase. Callers needing their own
 * connection construct it directly; all others share the single object held in m_Instance.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    /// <summary>
    /// Summary description for tblReservedWordSourceDataAdapter.
    /// </summary> 
    public class tblReservedWordSourceDataAdapter : tblReservedWordSourceDataAdapterBase
    {
        /// <summary>
        /// Set only by the static constructor and read only through Instance.
        /// </summary>
        private static tblReservedWordSourceDataAdapter m_Instance;

        /// <summary>
        /// tblReservedWordSourceDataAdapter constructor.
        /// </summary>
        /// <param name="dbconnection">Database connection.</param>
        public tblReservedWordSourceDataAdapter(DatabaseConnection dbconnection) : base(dbconnection) { }

        /// <summary>
        /// Used for the shared object, which therefore relies on the base default connection rather
        /// than one passed in.
        /// </summary>
        public tblReservedWordSourceDataAdapter()
        { }

        static tblReservedWordSourceDataAdapter()
        {
            m_Instance = new tblReservedWordSourceDataAdapter();
        }

        /// <summary>
        /// Retrieves current instance of tblReservedWordSourceDataAdapter.
        /// </summary>
        public static tblReservedWordSourceDataAdapter Instance
        {
            get
            {
                return m_Instance;
            }
        }
    }
}
