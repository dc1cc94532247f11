/*
 * Gives the generated gp_schemaServer_SelectAll service one shared instance. The static
 * constructor builds it with the parameterless constructor, and Instance hands it out. The public
 * constructors stay open for callers that need a separate instance.
 */
using System;
using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    // Service Object generated from gp_schemaServer_SelectAll
    public partial class gp_schemaServer_SelectAllService : Base.gp_schemaServer_SelectAllServiceBase
    {
        private static gp_schemaServer_SelectAllService m_Instance;
        #region constructors
        public gp_schemaServer_SelectAllService() : base()
        {
        }

        public gp_schemaServer_SelectAllService(DatabaseConnection connection)
            : base(connection)
        {
        }

        /// <summary>
        /// Runs only once, before the first use of the type, so the shared instance is created a
        /// single time.
        /// </summary>
        static gp_schemaServer_SelectAllService()
        {
            m_Instance = new gp_schemaServer_SelectAllService();
        }

        #endregion
        public static gp_schemaServer_SelectAllService Instance
        {
            get { return m_Instance; }
        }

        #region Non-generated methods
        #endregion
    }
}
