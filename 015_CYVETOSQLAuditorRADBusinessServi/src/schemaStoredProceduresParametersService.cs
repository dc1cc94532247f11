// CYVETO.SQLAuditor.RAD.BusinessService.schemaStoredProceduresParametersService

#region

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    public partial class schemaStoredProceduresParametersService : schemaStoredProceduresParametersServiceBase
    {
        private static schemaStoredProceduresParametersService m_Instance;

        #region schemaStoredProceduresParametersService()
        /// <summary>
        /// Constructor
        /// </summary>
        public schemaStoredProceduresParametersService() : base()
        {
        }
        #endregion

        #region schemaStoredProceduresParametersService(DatabaseConnection connection)
        /// <summary>
        /// Constructor that allows you to explicitly set the database transaction 
        /// </summary>
        /// <param name="connection">
        /// To support transactions, the developer must pass a DataTransaction object
        /// to the <see cref="UseConnectionAndTransaction"/> method. Then all database
        /// operations in this service will be executed within that transaction context.
        /// </param>
        public schemaStoredProceduresParametersService(DatabaseConnection connection) : base(connection)
        {
        }
        #endregion

        #region Singleton access
        /// <summary>
        /// The static constructor runs once per type, before first use, so only one shared instance
        /// is created.
        /// </summary>
        static schemaStoredProceduresParametersService()
        {
            // The shared instance uses the parameterless constructor. It therefore holds its own
            // connection and never joins a caller's transaction.
            m_Instance = new schemaStoredProceduresParametersService();
        }

        /// <summary>
        /// Provides singleton access to an instance of the schemaStoredProceduresParametersService class.
        /// </summary>
        public static schemaStoredProceduresParametersService Instance
        {
             get
             {
                 // All callers share this one object and its connection. For transactional work,
                 // construct a new service with a connection instead.
                 return m_Instance;
             }
        }
        #endregion
    } 
}
