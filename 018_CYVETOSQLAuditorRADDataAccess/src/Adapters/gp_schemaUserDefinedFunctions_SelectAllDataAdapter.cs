namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters {
    using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
    
    
    /// <summary>
    ///Concrete implementation of the gp_schemaUserDefinedFunctions_SelectAllDataAdapterBase class targeted at the gp_schemaUserDefinedFunctions_SelectAll data table in the CYVETO.SQLAuditor.RAD.DataAccess dataset.
    /// </summary>
    /// <remarks>This file is generated once, and never updated.  It is your responsibility to update the calling class, software architect, or developers if you plan on modifying the data adapter's schema and recompiling.</remarks>
    public class gp_schemaUserDefinedFunctions_SelectAllDataAdapter : gp_schemaUserDefinedFunctions_SelectAllDataAdapterBase {

        /// <summary>
        /// Shared adapter created once in the static constructor, with no external connection.
        /// </summary>
        private static gp_schemaUserDefinedFunctions_SelectAllDataAdapter m_Instance;

        public gp_schemaUserDefinedFunctions_SelectAllDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : 
                base(dbconnection) {
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }
        
        public gp_schemaUserDefinedFunctions_SelectAllDataAdapter() {
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Runs once, before Instance is first read. A failure here turns into a
        /// TypeInitializationException for every later use of the type.
        /// </summary>
        static gp_schemaUserDefinedFunctions_SelectAllDataAdapter() {
            m_Instance = new gp_schemaUserDefinedFunctions_SelectAllDataAdapter();
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Every caller shares this one adapter, its cached commands and its connection state. No
        /// lock guards it in the code shown.
        /// </summary>
        public static gp_schemaUserDefinedFunctions_SelectAllDataAdapter Instance {
            get
            {
                return m_Instance;
            }
        }
    }
}
