/*
 * Gives the generated viewschemaKeys service one shared instance, created once by the static
 * constructor and returned by Instance. Keyed fills and query fills all go through this instance.
 */
using System;
using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    // Service Object generated from viewschemaKeys
    public partial class viewschemaKeysService : Base.viewschemaKeysServiceBase
    {
        private static viewschemaKeysService m_Instance;
        #region constructors
        public viewschemaKeysService() : base()
        {
        }

        /// <summary>
        /// Builds a separate instance that works on the caller's connection rather than a new one.
        /// </summary>
        public viewschemaKeysService(DatabaseConnection connection)
            : base(connection)
        {
        }

        static viewschemaKeysService()
        {
            m_Instance = new viewschemaKeysService();
        }

        #endregion
        public static viewschemaKeysService Instance
        {
            get { return m_Instance; }
        }

        #region Non-generated methods
        #endregion
    }
}
