// CYVETO.SQLAuditor.RAD.BusinessService.qryScriptRuleDataStartsWithEmptyLineService

#region

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    public partial class qryScriptRuleDataStartsWithEmptyLineService : qryScriptRuleDataStartsWithEmptyLineServiceBase
    {
        private static qryScriptRuleDataStartsWithEmptyLineService m_Instance;

        #region qryScriptRuleDataStartsWithEmptyLineService()
        /// <summary>
        /// Constructor
        /// </summary>
        public qryScriptRuleDataStartsWithEmptyLineService() : base()
        {
        }
        #endregion

        #region qryScriptRuleDataStartsWithEmptyLineService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public qryScriptRuleDataStartsWithEmptyLineService(DatabaseConnection connection) : base(connection)
        {
        }
        #endregion

        #region Singleton access
        /// <summary>
        /// The static constructor runs once per type, before first use, so only one shared instance
        /// is created.
        /// </summary>
        static qryScriptRuleDataStartsWithEmptyLineService()
        {
            // The shared instance is built with the parameterless constructor. It uses its own
            // connection and stays outside any caller transaction.
            m_Instance = new qryScriptRuleDataStartsWithEmptyLineService();
        }

        /// <summary>
        /// Provides singleton access to an instance of the qryScriptRuleDataStartsWithEmptyLineService class.
        /// </summary>
        public static qryScriptRuleDataStartsWithEmptyLineService Instance
        {
             get
             {
                 // All callers get this one object and its connection. Build a separate service
                 // with a connection for transactional use.
                 return m_Instance;
             }
        }
        #endregion
    } 
}
