// CYVETO.SQLAuditor.RAD.BusinessService.tblOptionsService

#region

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    public partial class tblOptionsService : tblOptionsServiceBase
    {
        private static tblOptionsService m_Instance;

        #region tblOptionsService()
        /// <summary>
        /// Constructor
        /// </summary>
        public tblOptionsService() : base()
        {
        }
        #endregion

        #region tblOptionsService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public tblOptionsService(DatabaseConnection connection) : base(connection)
        {
        }
        #endregion

        #region Singleton access
        /// <summary>
        /// The static constructor runs once, before first use of the type, so only one shared
        /// instance exists.
        /// </summary>
        static tblOptionsService()
        {
            // The shared instance is built with the parameterless constructor, so it has its own
            // connection and no caller transaction.
            m_Instance = new tblOptionsService();
        }

        /// <summary>
        /// Provides singleton access to an instance of the tblOptionsService class.
        /// </summary>
        public static tblOptionsService Instance
        {
             get
             {
                 // Every caller gets this same object and connection. Build a separate service
                 // with a connection when a transaction is needed.
                 return m_Instance;
             }
        }
        #endregion
    } 
}
