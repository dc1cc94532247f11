/*
 * Exposes the adapter derived from qryValidateStoredProcedureNameDataAdapterBase in two ways: as
 * new objects, optionally over a supplied DatabaseConnection, or as one shared object that the
 * static constructor creates.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    /// <summary>
    /// Summary description for qryValidateStoredProcedureNameDataAdapter.
    /// </summary> 
    public class qryValidateStoredProcedureNameDataAdapter : qryValidateStoredProcedureNameDataAdapterBase
    {
        private static qryValidateStoredProcedureNameDataAdapter m_Instance;

        /// <summary>
        /// qryValidateStoredProcedureNameDataAdapter constructor.
        /// </summary>
        /// <param name="dbconnection">Database connection.</param>
        public qryValidateStoredProcedureNameDataAdapter(DatabaseConnection dbconnection) : base(dbconnection) { }

        /// <summary>
        /// The shared instance comes from this constructor, so it gets no caller-supplied
        /// connection or transaction.
        /// </summary>
        public qryValidateStoredProcedureNameDataAdapter()
        { }

        /// <summary>
        /// The runtime runs this once, before the type is first used, so Instance hands back the
        /// same object on each call.
        /// </summary>
        static qryValidateStoredProcedureNameDataAdapter()
        {
            m_Instance = new qryValidateStoredProcedureNameDataAdapter();
        }

        /// <summary>
        /// Retrieves current instance of qryValidateStoredProcedureNameDataAdapter.
        /// </summary>
        public static qryValidateStoredProcedureNameDataAdapter Instance
        {
            get
            {
                return m_Instance;
            }
        }
    }
}
