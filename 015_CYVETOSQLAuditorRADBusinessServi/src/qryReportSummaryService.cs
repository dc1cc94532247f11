using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Provides business services for the qryReportSummary table.
	/// </summary>
	public partial class qryReportSummaryService : qryReportSummaryServiceBase
	{
		private static qryReportSummaryService m_Instance;
		/// <summary>
		/// Initializes a new instance of the qryReportSummaryService class.
		/// </summary>
		public qryReportSummaryService()
			: base()
		{
		}

		/// <summary>
		/// Initializes a new instance of the qryReportSummaryService class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public qryReportSummaryService(DatabaseConnection connection)
			: base(connection)
		{
		}


		#region Singleton Pattern Implementation

		/// <summary>
		/// Creates the singleton instance of the qryReportSummaryService class.
		/// </summary>
		static qryReportSummaryService()
		{
			// The static constructor builds the shared instance once, with its own connection,
			// before Instance is first read.
			m_Instance = new qryReportSummaryService();
		}


		/// <summary>
		/// Gets the singleton instance of the class.
		/// </summary>
		/// <value>An instance of qryReportSummaryService.</value>
		public static qryReportSummaryService Instance
		{
			// Every caller of Instance shares this one object and therefore one connection;
			// callers needing a shared transaction should construct with a connection instead.
			get {return m_Instance;}
		}
		#endregion
	}
}
