/*
 * Makes the reserved-word-source adapter available through two public constructors and one shared
 * object. The static constructor creates that object exactly once, before first use, with no
 * connection passed in. Every read of Instance returns it, so callers share its commands and
 * state.
 */
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class gp_tblReservedWordSource_SelectAllDataAdapter : gp_tblReservedWordSource_SelectAllDataAdapterBase
    {
        public gp_tblReservedWordSource_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        public gp_tblReservedWordSource_SelectAllDataAdapter() : base()
        {
        }

        /// <summary>
        /// Assigned only by the static constructor and never replaced.
        /// </summary>
        private static gp_tblReservedWordSource_SelectAllDataAdapter m_Instance;

        static gp_tblReservedWordSource_SelectAllDataAdapter()
        {
            m_Instance = new gp_tblReservedWordSource_SelectAllDataAdapter();
        }

        public static gp_tblReservedWordSource_SelectAllDataAdapter Instance
        {
            get
            {
                return m_Instance;
            }
        }
    }
}
