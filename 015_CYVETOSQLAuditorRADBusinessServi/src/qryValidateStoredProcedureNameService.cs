// CYVETO.SQLAuditor.RAD.BusinessService.qryValidateStoredProcedureNameService

#region

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    public partial class qryValidateStoredProcedureNameService : qryValidateStoredProcedureNameServiceBase
    {
        private static qryValidateStoredProcedureNameService m_Instance;

        #region qryValidateStoredProcedureNameService()
        /// <summary>
        /// Constructor
        /// </summary>
        public qryValidateStoredProcedureNameService() : base()
        {
        }
        #endregion

        #region qryValidateStoredProcedureNameService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public qryValidateStoredProcedureNameService(DatabaseConnection connection) : base(connection)
        {
        }
        #endregion

        #region Singleton access
        /// <summary>
        /// The static constructor runs once, before first use of the type, so only one shared
        /// instance exists.
        /// </summary>
        static qryValidateStoredProcedureNameService()
        {
            // The shared instance is created with the parameterless constructor. It has its own
            // connection and is not part of any caller's transaction.
            m_Instance = new qryValidateStoredProcedureNameService();
        }

        /// <summary>
        /// Provides singleton access to an instance of the qryValidateStoredProcedureNameService class.
        /// </summary>
        public static qryValidateStoredProcedureNameService Instance
        {
             get
             {
                 // Every caller gets the same object and connection. Use the connection
                 // constructor when the query must see a transaction's changes.
                 return m_Instance;
             }
        }
        #endregion
    } 
}
