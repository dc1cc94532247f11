/*
 * Provides the gp_schemaTables_SelectAll adapter, keyed by Owner and Name. Callers either build
 * one over a given DatabaseConnection or use the single shared instance created when the type is
 * first touched.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    /// <summary>
    /// Summary description for gp_schemaTables_SelectAllDataAdapter.
    /// </summary> 
    public class gp_schemaTables_SelectAllDataAdapter : gp_schemaTables_SelectAllDataAdapterBase
    {
        /// <summary>
        /// Built once by the static constructor. Update keeps its insert, update and delete
        /// commands after its first call, so every caller of Instance reuses those commands.
        /// </summary>
        private static gp_schemaTables_SelectAllDataAdapter m_Instance;

        /// <summary>
        /// gp_schemaTables_SelectAllDataAdapter constructor.
        /// </summary>
        /// <param name="dbconnection">Database connection.</param>
        public gp_schemaTables_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection) { }

        /// <summary>
        /// Runs only the base setup of command names and table mapping; no connection is bound
        /// here.
        /// </summary>
        public gp_schemaTables_SelectAllDataAdapter()
        { }

		static gp_schemaTables_SelectAllDataAdapter()
        {
            m_Instance = new gp_schemaTables_SelectAllDataAdapter();
        }

        /// <summary>
        /// Retrieves current instance of gp_schemaTables_SelectAllDataAdapter.
        /// </summary>
        public static gp_schemaTables_SelectAllDataAdapter Instance
        {
            get
            {
                return m_Instance;
            }
        }
    }
}
