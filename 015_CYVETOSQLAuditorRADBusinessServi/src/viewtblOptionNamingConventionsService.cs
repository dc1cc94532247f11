/*
 * Keeps one shared service, created once when the type is initialised, while public constructors
 * still allow instances on a new or supplied connection.
 */
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class viewtblOptionNamingConventionsService : Base.viewtblOptionNamingConventionsServiceBase
	{
		private static viewtblOptionNamingConventionsService m_Instance;
		static viewtblOptionNamingConventionsService()
		{
			m_Instance = new viewtblOptionNamingConventionsService();
		}

		public viewtblOptionNamingConventionsService() : base()
		{
		}

		public viewtblOptionNamingConventionsService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Every caller of Instance gets that one object, so they share its DbConnection.
		/// </summary>
		public static viewtblOptionNamingConventionsService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
