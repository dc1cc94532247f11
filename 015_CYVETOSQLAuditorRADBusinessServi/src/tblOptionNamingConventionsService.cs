using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class tblOptionNamingConventionsService : tblOptionNamingConventionsServiceBase
	{
		private static tblOptionNamingConventionsService m_Instance;

		public tblOptionNamingConventionsService() : base()
		{
		}

		public tblOptionNamingConventionsService(DatabaseConnection connection) : base(connection)
		{
		}

		static tblOptionNamingConventionsService()
		{
			m_Instance = new tblOptionNamingConventionsService();
		}

		public static tblOptionNamingConventionsService Instance
		{
			get { return m_Instance; }
		}
	}
}
