// CYVETO.SQLAuditor.RAD.BusinessService.tblOptionStandardDescriptionsService

#region

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    public partial class tblOptionStandardDescriptionsService : tblOptionStandardDescriptionsServiceBase
    {
        private static tblOptionStandardDescriptionsService m_Instance;

        #region tblOptionStandardDescriptionsService()
        /// <summary>
        /// Constructor
        /// </summary>
        public tblOptionStandardDescriptionsService() : base()
        {
        }
        #endregion

        #region tblOptionStandardDescriptionsService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public tblOptionStandardDescriptionsService(DatabaseConnection connection) : base(connection)
        {
        }
        #endregion

        #region Singleton access
        /// <summary>
        /// The static constructor runs exactly once per type, before first use, so only one shared
        /// instance is created.
        /// </summary>
        static tblOptionStandardDescriptionsService()
        {
            // The shared instance uses the parameterless constructor. It opens its own connection
            // and stays outside any caller transaction.
            m_Instance = new tblOptionStandardDescriptionsService();
        }

        /// <summary>
        /// Provides singleton access to an instance of the tblOptionStandardDescriptionsService class.
        /// </summary>
        public static tblOptionStandardDescriptionsService Instance
        {
             get
             {
                 // All callers receive this one object and its single connection. Use the
                 // connection constructor for work that must run in a transaction.
                 return m_Instance;
             }
        }
        #endregion
    } 
}
