/*
 * Exposes a shared instance built by the static constructor with a new connection. Public
 * constructors remain for callers needing a separate instance or a supplied connection.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class qryValidateTableNameService : Base.qryValidateTableNameServiceBase
	{
		private static qryValidateTableNameService m_Instance;
		static qryValidateTableNameService()
		{
			m_Instance = new qryValidateTableNameService();
		}

		public qryValidateTableNameService() : base()
		{
		}

		public qryValidateTableNameService(DatabaseConnection connection) : base(connection)
		{
		}

		public static qryValidateTableNameService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
