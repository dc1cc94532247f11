/*
 * Adds a shared instance on top of the base adapter. The static constructor builds one object with
 * the parameterless constructor, and Instance hands that same object to every caller.
 */
using global::RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class qrySchemaVersion_CountOfDeletedObjectsDataAdapter : Base.qrySchemaVersion_CountOfDeletedObjectsDataAdapterBase
    {
        private static qrySchemaVersion_CountOfDeletedObjectsDataAdapter m_Instance;

        /// <summary>
        /// Use this constructor when a caller supplies its own connection instead of reusing
        /// Instance.
        /// </summary>
        public qrySchemaVersion_CountOfDeletedObjectsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        public qrySchemaVersion_CountOfDeletedObjectsDataAdapter() : base()
        {
        }

        static qrySchemaVersion_CountOfDeletedObjectsDataAdapter()
        {
            m_Instance = new qrySchemaVersion_CountOfDeletedObjectsDataAdapter();
        }

        public static qrySchemaVersion_CountOfDeletedObjectsDataAdapter Instance
        {
            get { return m_Instance; }
        }
    }
}
