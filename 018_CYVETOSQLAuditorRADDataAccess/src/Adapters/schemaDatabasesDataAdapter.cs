/*
 * Concrete QrySchemaColumnPossibleKey adapter that offers a default instance created once per
 * process, plus constructors for separate instances.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class schemaDatabasesDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.schemaDatabasesDataAdapterBase
    {
        private static schemaDatabasesDataAdapter m_Instance;

        #region SingletonPattern
        public schemaDatabasesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        public schemaDatabasesDataAdapter()
        {
        }
        #endregion

        static schemaDatabasesDataAdapter()
        {
            // The static constructor runs once, before the type is first used, so Instance is
            // never null.
            m_Instance = new schemaDatabasesDataAdapter();
        }

        public static schemaDatabasesDataAdapter Instance
        {
			get
			{
				return m_Instance;
			}
        }
    }
}
