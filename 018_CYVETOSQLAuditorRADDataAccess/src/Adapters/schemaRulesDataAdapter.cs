using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    /// <summary>
    /// Represents the System.Data.IDbDataAdapter derived object that is used to access the schemaRules table in the database.
    /// </summary>
    public class schemaRulesDataAdapter : schemaRulesDataAdapterBase
    {
        /// <summary>
        /// Static member variables.
        /// </summary>
        private static schemaRulesDataAdapter m_Instance;

        #region Constructors

        /// <summary>
        /// Initializes a new instance of the schemaRulesDataAdapter class.
        /// </summary>
        /// <param name="dbconnection">An Open database connection to use for the data adapter.</param>
		public schemaRulesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

        /// <summary>
        /// Initializes a new instance of the schemaRulesDataAdapter class.
        /// </summary>
		public schemaRulesDataAdapter()
		{
		}

        #endregion

        #region Properties

        /// <summary>
        /// Shared static instance of schemaRulesDataAdapter.
        /// </summary>
        public static schemaRulesDataAdapter Instance
        {
            // Returns the shared instance, whose cached commands persist across callers.
            get
            {
                return m_Instance;
            }
        }
		#endregion

		/// <summary>
		/// The CLR runs this once, before the first use of the type, so all callers share one
		/// instance.
		/// </summary>
		static schemaRulesDataAdapter() 
		{
			m_Instance = new schemaRulesDataAdapter();
		}
	}
}
