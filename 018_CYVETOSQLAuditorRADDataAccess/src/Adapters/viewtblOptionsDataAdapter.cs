using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    /// <summary>
    /// Summary description for viewtblOptionsDataAdapter.
    /// </summary> 
    public class viewtblOptionsDataAdapter : viewtblOptionsDataAdapterBase
    {
        /// <summary>
        /// The shared instance uses the parameterless constructor, so it has no DatabaseConnection
        /// passed to it at creation.
        /// </summary>
        private static viewtblOptionsDataAdapter m_Instance;

        /// <summary>
        /// viewtblOptionsDataAdapter constructor.
        /// </summary>
        /// <param name="dbconnection">Database connection.</param>
        public viewtblOptionsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection) { }

        public viewtblOptionsDataAdapter()
        { }

        /// <summary>
        /// The static constructor runs once, so every caller of Instance gets the same adapter and
        /// its cached commands.
        /// </summary>
        static viewtblOptionsDataAdapter()
        {
            m_Instance = new viewtblOptionsDataAdapter();
        }

        /// <summary>
        /// Retrieves current instance of viewtblOptionsDataAdapter.
        /// </summary>
        public static viewtblOptionsDataAdapter Instance
        {
            get
            {
                return m_Instance;
            }
        }
    }
}
