/*
 * Exposes the option-columns adapter through two public constructors and one shared instance. The
 * static constructor builds that instance once, with the parameterless constructor, before the
 * class is first used. Instance always returns that same object, so its commands and connection
 * settings are shared by every caller.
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
    public class gp_tblOptionStandardColumns_SelectAllDataAdapter : gp_tblOptionStandardColumns_SelectAllDataAdapterBase
    {
        public gp_tblOptionStandardColumns_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        public gp_tblOptionStandardColumns_SelectAllDataAdapter() : base()
        {
        }

        /// <summary>
        /// Assigned only by the static constructor, and never replaced afterwards.
        /// </summary>
        private static gp_tblOptionStandardColumns_SelectAllDataAdapter m_Instance;

        static gp_tblOptionStandardColumns_SelectAllDataAdapter()
        {
            m_Instance = new gp_tblOptionStandardColumns_SelectAllDataAdapter();
        }

        public static gp_tblOptionStandardColumns_SelectAllDataAdapter Instance
        {
            get
            {
                return m_Instance;
            }
        }
    }
}
