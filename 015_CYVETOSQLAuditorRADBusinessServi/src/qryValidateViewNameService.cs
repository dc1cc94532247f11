/*
 * Gives the generated qryValidateViewName service one shared instance, built once by the static
 * constructor and exposed through Instance. Both public constructors remain available for separate
 * instances.
 */
using System;
using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    // Service Object generated from qryValidateViewName
    public partial class qryValidateViewNameService : Base.qryValidateViewNameServiceBase
    {
        private static qryValidateViewNameService m_Instance;
        #region constructors
        public qryValidateViewNameService() : base()
        {
        }

        public qryValidateViewNameService(DatabaseConnection connection)
            : base(connection)
        {
        }

        static qryValidateViewNameService()
        {
            // Uses the parameterless constructor, so the shared instance is set up the way that
            // base constructor sets it up.
            m_Instance = new qryValidateViewNameService();
        }

        #endregion
        public static qryValidateViewNameService Instance
        {
            get { return m_Instance; }
        }

        #region Non-generated methods
        #endregion
    }
}
