/*
 * Exposes one shared adapter object through Instance, built once by the static constructor before
 * the type is first used. Callers can still create their own instances with either constructor.
 */
using global::RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class qryValidateColumnNameDataAdapter : Base.qryValidateColumnNameDataAdapterBase
    {
        private static qryValidateColumnNameDataAdapter m_Instance;

        public qryValidateColumnNameDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        public qryValidateColumnNameDataAdapter() : base()
        {
        }

        static qryValidateColumnNameDataAdapter()
        {
            m_Instance = new qryValidateColumnNameDataAdapter();
        }

        public static qryValidateColumnNameDataAdapter Instance
        {
            get { return m_Instance; }
        }
    }
}
