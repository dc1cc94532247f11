/*
 * Gives the generated viewschemaDependants service one shared instance, built once by the static
 * constructor with its own connection and returned by Instance.
 */
using System;
using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    // Service Object generated from viewschemaDependants
    public partial class viewschemaDependantsService : Base.viewschemaDependantsServiceBase
    {
        private static viewschemaDependantsService m_Instance;
        #region constructors
        public viewschemaDependantsService() : base()
        {
        }

        public viewschemaDependantsService(DatabaseConnection connection)
            : base(connection)
        {
        }

        static viewschemaDependantsService()
        {
            // A failure here, such as one raised while the connection is created, leaves the type
            // unusable and turns later uses into TypeInitializationException.
            m_Instance = new viewschemaDependantsService();
        }

        #endregion
        public static viewschemaDependantsService Instance
        {
            get { return m_Instance; }
        }

        #region Non-generated methods
        #endregion
    }
}
