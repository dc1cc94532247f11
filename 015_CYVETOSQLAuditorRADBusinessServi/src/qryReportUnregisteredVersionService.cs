// CYVETO.SQLAuditor.RAD.BusinessService.qryReportUnregisteredVersionService

#region

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    public partial class qryReportUnregisteredVersionService : qryReportUnregisteredVersionServiceBase
    {
        private static qryReportUnregisteredVersionService m_Instance;

        #region qryReportUnregisteredVersionService()
        /// <summary>
        /// Constructor
        /// </summary>
        public qryReportUnregisteredVersionService() : base()
        {
        }
        #endregion

        #region qryReportUnregisteredVersionService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public qryReportUnregisteredVersionService(DatabaseConnection connection) : base(connection)
        {
        }
        #endregion

        #region Singleton access
        /// <summary>
        /// The static constructor runs once, before first use of the type, so only one shared
        /// instance exists.
        /// </summary>
        static qryReportUnregisteredVersionService()
        {
            // The shared instance uses the parameterless constructor, so it has its own connection
            // and no caller transaction.
            m_Instance = new qryReportUnregisteredVersionService();
        }

        /// <summary>
        /// Provides singleton access to an instance of the qryReportUnregisteredVersionService class.
        /// </summary>
        public static qryReportUnregisteredVersionService Instance
        {
             get
             {
                 // Every caller receives the same object and connection. Use the connection
                 // constructor when the report must run inside a transaction.
                 return m_Instance;
             }
        }
        #endregion
    } 
}
