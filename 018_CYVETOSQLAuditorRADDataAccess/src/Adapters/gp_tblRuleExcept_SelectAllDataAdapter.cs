/*
 * Offers the rule-exception adapter through two public constructors and one shared instance. The
 * static constructor creates that instance once, without a connection argument, before the class
 * is first used. Instance returns the same object each time, so all callers share its state.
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
    public class gp_tblRuleExcept_SelectAllDataAdapter : gp_tblRuleExcept_SelectAllDataAdapterBase
    {
        public gp_tblRuleExcept_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        public gp_tblRuleExcept_SelectAllDataAdapter() : base()
        {
        }

        /// <summary>
        /// Set once by the static constructor and not changed after that.
        /// </summary>
        private static gp_tblRuleExcept_SelectAllDataAdapter m_Instance;

        static gp_tblRuleExcept_SelectAllDataAdapter()
        {
            m_Instance = new gp_tblRuleExcept_SelectAllDataAdapter();
        }

        public static gp_tblRuleExcept_SelectAllDataAdapter Instance
        {
            get
            {
                return m_Instance;
            }
        }
    }
}
