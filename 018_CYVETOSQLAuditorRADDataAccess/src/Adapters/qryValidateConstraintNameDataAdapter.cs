/*
 * Concrete qryValidateConstraintName adapter with a default instance for the process; its public
 * constructors allow further instances bound to a chosen DatabaseConnection.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class qryValidateConstraintNameDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qryValidateConstraintNameDataAdapterBase
    {
        private static qryValidateConstraintNameDataAdapter m_Instance;

        #region SingletonPattern
        public qryValidateConstraintNameDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        public qryValidateConstraintNameDataAdapter()
        {
        }
        #endregion

        /// <summary>
        /// Created once by the static constructor before first use, so Instance never returns null.
        /// </summary>
        static qryValidateConstraintNameDataAdapter()
        {
            m_Instance = new qryValidateConstraintNameDataAdapter();
        }

        public static qryValidateConstraintNameDataAdapter Instance
        {
			get
			{
				return m_Instance;
			}
        }
    }
}
