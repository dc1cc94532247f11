using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	////<regionDescription>Contains methods that represent unique business service operations. It contains a singleton instance of itself that can be accessed by the static property Instance. Business service operations are defined here by calling methods of its super class.</regionDescription>
	public partial class qryReportSummary_ProblemsService : qryReportSummary_ProblemsServiceBase
	{
		private static qryReportSummary_ProblemsService m_Instance;

		/// <summary>
		/// Creates the service with its own new connection. The shared Instance uses this
		/// constructor.
		/// </summary>
		public qryReportSummary_ProblemsService() : base()
		{
		}

		/// <summary>
		/// Shares the caller's connection so calls join their transaction.
		/// </summary>
		public qryReportSummary_ProblemsService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}

		////<regionDescription>Singleton instance, accessed by the Instance property.</regionDescription>
		static qryReportSummary_ProblemsService()
		{   
			// Created once per type. Every Instance caller gets this object and its single
			// connection.
			m_Instance = new qryReportSummary_ProblemsService();
		}

		////<regionDescription>Static Instance accessor.</regionDescription>
		public static qryReportSummary_ProblemsService Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}
