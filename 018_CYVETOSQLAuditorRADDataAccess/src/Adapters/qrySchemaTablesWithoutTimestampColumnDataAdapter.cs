namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters {
    using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
    
    
    /// <summary>
    ///Concrete implementation of the qrySchemaTablesWithoutTimestampColumnDataAdapterBase class targeted at the qrySchemaTablesWithoutTimestampColumn data table in the CYVETO.SQLAuditor.RAD.DataAccess dataset.
    /// </summary>
    /// <remarks>This file is generated once, and never updated.  It is your responsibility to update the calling class, software architect, or developers if you plan on modifying the data adapter's schema and recompiling.</remarks>
    public class qrySchemaTablesWithoutTimestampColumnDataAdapter : qrySchemaTablesWithoutTimestampColumnDataAdapterBase {

        /// <summary>
        /// Shared instance built by the static constructor with the parameterless constructor, so
        /// it uses no external connection or transaction.
        /// </summary>
        private static qrySchemaTablesWithoutTimestampColumnDataAdapter m_Instance;

        public qrySchemaTablesWithoutTimestampColumnDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : 
                base(dbconnection) {
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }
        
        public qrySchemaTablesWithoutTimestampColumnDataAdapter() {
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Runs once per AppDomain before Instance is first read. Any exception thrown while
        /// building the adapter surfaces as a TypeInitializationException.
        /// </summary>
        static qrySchemaTablesWithoutTimestampColumnDataAdapter() {
            m_Instance = new qrySchemaTablesWithoutTimestampColumnDataAdapter();
            // Start custom code section (do not remove this comment)
            // End custom code section (do not remove this comment)
        }

        /// <summary>
        /// Every caller gets the same adapter object, with its cached commands and connection. The
        /// shown code applies no locking to it.
        /// </summary>
        public static qrySchemaTablesWithoutTimestampColumnDataAdapter Instance {
            get
            {
                return m_Instance;
            }
        }
    }
}
