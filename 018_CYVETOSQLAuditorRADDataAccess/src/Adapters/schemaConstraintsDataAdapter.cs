/*
 * Keeps a single adapter in a static field, filled by the static constructor through the
 * parameterless constructor, so every read of Instance returns the same object.
 */
using global::RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class schemaConstraintsDataAdapter : Base.schemaConstraintsDataAdapterBase
    {
        private static schemaConstraintsDataAdapter m_Instance;

        public schemaConstraintsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        public schemaConstraintsDataAdapter() : base()
        {
        }

        /// <summary>
        /// Runs once, before the type is first used.
        /// </summary>
        static schemaConstraintsDataAdapter()
        {
            m_Instance = new schemaConstraintsDataAdapter();
        }

        public static schemaConstraintsDataAdapter Instance
        {
            get { return m_Instance; }
        }
    }
}
