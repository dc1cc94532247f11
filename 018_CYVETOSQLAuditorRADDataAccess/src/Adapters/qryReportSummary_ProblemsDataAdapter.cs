/*
 * Exposes one shared qryReportSummary_Problems adapter through Instance, built with no connection
 * given, and public constructors for callers needing their own instance.
 */
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Adapter for the table 'qryReportSummary_Problems'.
	/// </summary>
	public class qryReportSummary_ProblemsDataAdapter : qryReportSummary_ProblemsDataAdapterBase
	{
        public qryReportSummary_ProblemsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
        {
        }
		private static qryReportSummary_ProblemsDataAdapter m_Instance;
        public qryReportSummary_ProblemsDataAdapter() : base()
        {
        }
		/// <summary>
		/// Runs once before the type is first used, so m_Instance is set before Instance can be
		/// read.
		/// </summary>
		static qryReportSummary_ProblemsDataAdapter()
		{
			m_Instance = new qryReportSummary_ProblemsDataAdapter();
		}
		public static qryReportSummary_ProblemsDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
