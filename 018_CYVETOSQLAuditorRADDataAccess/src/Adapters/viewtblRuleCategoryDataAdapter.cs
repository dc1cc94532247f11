/*
 * Offers the adapter derived from viewtblRuleCategoryDataAdapterBase either per caller, over a
 * chosen DatabaseConnection, or as a single process-wide instance.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    /// <summary>
    /// Summary description for viewtblRuleCategoryDataAdapter.
    /// </summary> 
    public class viewtblRuleCategoryDataAdapter : viewtblRuleCategoryDataAdapterBase
    {
        private static viewtblRuleCategoryDataAdapter m_Instance;

        /// <summary>
        /// viewtblRuleCategoryDataAdapter constructor.
        /// </summary>
        /// <param name="dbconnection">Database connection.</param>
        public viewtblRuleCategoryDataAdapter(DatabaseConnection dbconnection) : base(dbconnection) { }

        /// <summary>
        /// Creates the object the static constructor stores in m_Instance; no connection argument
        /// is passed through.
        /// </summary>
        public viewtblRuleCategoryDataAdapter()
        { }

        static viewtblRuleCategoryDataAdapter()
        {
            m_Instance = new viewtblRuleCategoryDataAdapter();
        }

        /// <summary>
        /// Retrieves current instance of viewtblRuleCategoryDataAdapter.
        /// </summary>
        public static viewtblRuleCategoryDataAdapter Instance
        {
            // Returns the shared object without creating anything new, so all callers share its
            // state.
            get
            {
                return m_Instance;
            }
        }
    }
}
