// CYVETO.SQLAuditor.RAD.BusinessService.tblReservedWordSourceService

#region

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    public partial class tblReservedWordSourceService : tblReservedWordSourceServiceBase
    {
        private static tblReservedWordSourceService m_Instance;

        #region tblReservedWordSourceService()
        /// <summary>
        /// Constructor
        /// </summary>
        public tblReservedWordSourceService() : base()
        {
        }
        #endregion

        #region tblReservedWordSourceService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public tblReservedWordSourceService(DatabaseConnection connection) : base(connection)
        {
        }
        #endregion

        #region Singleton access
        /// <summary>
        /// The static constructor runs once per type, before first use, so only one shared instance
        /// exists.
        /// </summary>
        static tblReservedWordSourceService()
        {
            // The parameterless constructor gives the shared instance its own connection. It never
            // joins a caller's transaction.
            m_Instance = new tblReservedWordSourceService();
        }

        /// <summary>
        /// Provides singleton access to an instance of the tblReservedWordSourceService class.
        /// </summary>
        public static tblReservedWordSourceService Instance
        {
             get
             {
                 // The same object is returned on every call, so all callers share one connection.
                 // Construct a new service with a connection when a transaction is needed.
                 return m_Instance;
             }
        }
        #endregion
    } 
}
