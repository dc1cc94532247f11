// CYVETO.SQLAuditor.RAD.BusinessService._zsVersionService

#region

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    public partial class _zsVersionService : _zsVersionServiceBase
    {
        private static _zsVersionService m_Instance;

        #region _zsVersionService()
        /// <summary>
        /// Constructor
        /// </summary>
        public _zsVersionService() : base()
        {
        }
        #endregion

        #region _zsVersionService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public _zsVersionService(DatabaseConnection connection) : base(connection)
        {
        }
        #endregion

        #region Singleton access
        /// <summary>
        /// The static constructor runs once, before the first use of the type, so only one shared
        /// instance is created.
        /// </summary>
        static _zsVersionService()
        {
            // The shared instance is built with the parameterless constructor. It therefore holds
            // its own connection and does not join a caller's transaction.
            m_Instance = new _zsVersionService();
        }

        /// <summary>
        /// Provides singleton access to an instance of the _zsVersionService class.
        /// </summary>
        public static _zsVersionService Instance
        {
             get
             {
                 // Every caller gets the same object and therefore the same connection. Use the
                 // connection constructor when an operation needs its own transaction.
                 return m_Instance;
             }
        }
        #endregion
    } 
}
