/*
 * Concrete adapter for qrySchemaTablesToRemoveInUnregisteredVersion that exposes one shared
 * default instance, while the public constructors still let callers create separate instances.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class qrySchemaTablesToRemoveInUnregisteredVersionDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qrySchemaTablesToRemoveInUnregisteredVersionDataAdapterBase
    {
        private static qrySchemaTablesToRemoveInUnregisteredVersionDataAdapter m_Instance;

        #region SingletonPattern
        public qrySchemaTablesToRemoveInUnregisteredVersionDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        public qrySchemaTablesToRemoveInUnregisteredVersionDataAdapter()
        {
        }
        #endregion

        /// <summary>
        /// Runs once before the type is first used; the parameterless constructor is used here, so
        /// no DatabaseConnection is passed to this instance.
        /// </summary>
        static qrySchemaTablesToRemoveInUnregisteredVersionDataAdapter()
        {
            m_Instance = new qrySchemaTablesToRemoveInUnregisteredVersionDataAdapter();
        }

        public static qrySchemaTablesToRemoveInUnregisteredVersionDataAdapter Instance
        {
			get
			{
				return m_Instance;
			}
        }
    }
}
