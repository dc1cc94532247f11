/*
 * Concrete schemaDatabases adapter that adds a default instance for the whole process; callers may
 * also build their own instance, with or without a DatabaseConnection.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
    public class QrySchemaColumnPossibleKeyDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.QrySchemaColumnPossibleKeyDataAdapterBase
    {
        private static QrySchemaColumnPossibleKeyDataAdapter m_Instance;

        #region SingletonPattern
        public QrySchemaColumnPossibleKeyDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }

        public QrySchemaColumnPossibleKeyDataAdapter()
        {
        }
        #endregion

        /// <summary>
        /// The shared instance is built with the parameterless constructor, so it is not given a
        /// specific DatabaseConnection.
        /// </summary>
        static QrySchemaColumnPossibleKeyDataAdapter()
        {
            m_Instance = new QrySchemaColumnPossibleKeyDataAdapter();
        }

        public static QrySchemaColumnPossibleKeyDataAdapter Instance
        {
			get
			{
				return m_Instance;
			}
        }
    }
}
