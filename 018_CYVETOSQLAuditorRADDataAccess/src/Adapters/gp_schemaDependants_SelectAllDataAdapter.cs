namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters {
    using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
    
    
    /// <summary>
    ///Concrete implementation of the gp_schemaDependants_SelectAllDataAdapterBase class targeted at the gp_schemaDependants_SelectAll data table in the CYVETO.SQLAuditor.RAD.DataAccess dataset.
    /// </summary>
    /// <remarks>This file is generated once, and never updated.  It is your responsibility to update the calling class, software architect, or developers if you plan on modifying the data adapter's schema and recompiling.</remarks>
    public class gp_schemaDependants_SelectAllDataAdapter : gp_schemaDependants_SelectAllDataAdapterBase {

        /// <summary>
        /// Shared instance built without an external connection.
        /// </summary>
        private static gp_schemaDependants_SelectAllDataAdapter m_Instance;

        public gp_schemaDependants_SelectAllDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : 
                base(dbconnection) {
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }
        
        public gp_schemaDependants_SelectAllDataAdapter() {
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Runs once per AppDomain, before Instance is first read. Any exception thrown here
        /// surfaces as a TypeInitializationException.
        /// </summary>
        static gp_schemaDependants_SelectAllDataAdapter() {
            m_Instance = new gp_schemaDependants_SelectAllDataAdapter();
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// All callers share one adapter and its cached commands. The shown code does no locking.
        /// </summary>
        public static gp_schemaDependants_SelectAllDataAdapter Instance {
            get
            {
                return m_Instance;
            }
        }
    }
}
