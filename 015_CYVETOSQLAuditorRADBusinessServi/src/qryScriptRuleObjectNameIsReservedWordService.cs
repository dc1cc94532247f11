/*
 * Gives the generated qryScriptRuleObjectNameIsReservedWord service one shared instance, created
 * once by the static constructor through the parameterless constructor and returned by Instance.
 */
using System;
using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    // Service Object generated from qryScriptRuleObjectNameIsReservedWord
    public partial class qryScriptRuleObjectNameIsReservedWordService : Base.qryScriptRuleObjectNameIsReservedWordServiceBase
    {
        private static qryScriptRuleObjectNameIsReservedWordService m_Instance;
        #region constructors
        public qryScriptRuleObjectNameIsReservedWordService() : base()
        {
        }

        public qryScriptRuleObjectNameIsReservedWordService(DatabaseConnection connection)
            : base(connection)
        {
        }

        static qryScriptRuleObjectNameIsReservedWordService()
        {
            m_Instance = new qryScriptRuleObjectNameIsReservedWordService();
        }

        #endregion
        /// <summary>
        /// Every caller that goes through this property gets the same object, so they all share its
        /// single DbConnection; build a separate instance for work on another connection.
        /// </summary>
        public static qryScriptRuleObjectNameIsReservedWordService Instance
        {
            get { return m_Instance; }
        }

        #region Non-generated methods
        #endregion
    }
}
