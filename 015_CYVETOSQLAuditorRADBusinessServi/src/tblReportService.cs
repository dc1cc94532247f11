using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class tblReportService : tblReportServiceBase
	{
		private static tblReportService m_Instance;

		public tblReportService() : base()
		{
		}

		public tblReportService(DatabaseConnection connection) : base(connection)
		{
		}

		static tblReportService()
		{
			m_Instance = new tblReportService();
		}

		public static tblReportService Instance
		{
			get { return m_Instance; }
		}
	}
}
