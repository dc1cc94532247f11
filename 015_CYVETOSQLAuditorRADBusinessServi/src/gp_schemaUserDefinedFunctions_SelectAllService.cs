/*
 * Gives the generated gp_schemaUserDefinedFunctions_SelectAll service one shared instance, built
 * once by the static constructor and returned by Instance. Calls such as GetAll, GetByID or
 * GetByQuery made through Instance all use that single object and its connection.
 */
using System;
using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    // Service Object generated from gp_schemaUserDefinedFunctions_SelectAll
    public partial class gp_schemaUserDefinedFunctions_SelectAllService : Base.gp_schemaUserDefinedFunctions_SelectAllServiceBase
    {
        private static gp_schemaUserDefinedFunctions_SelectAllService m_Instance;
        #region constructors
        public gp_schemaUserDefinedFunctions_SelectAllService() : base()
        {
        }

        /// <summary>
        /// Use this overload to run the inherited fills and updates on a connection the caller
        /// already holds.
        /// </summary>
        public gp_schemaUserDefinedFunctions_SelectAllService(DatabaseConnection connection)
            : base(connection)
        {
        }

        static gp_schemaUserDefinedFunctions_SelectAllService()
        {
            m_Instance = new gp_schemaUserDefinedFunctions_SelectAllService();
        }

        #endregion
        public static gp_schemaUserDefinedFunctions_SelectAllService Instance
        {
            get { return m_Instance; }
        }

        #region Non-generated methods
        #endregion
    }
}
