/*
 * Gives the qryReportSummary adapter one shared instance and keeps both public constructors for
 * separate instances.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qryReportSummaryDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qryReportSummaryDataAdapterBase
	{
		private	static	qryReportSummaryDataAdapter	m_Instance;

		public	qryReportSummaryDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
	
		public	qryReportSummaryDataAdapter() : base()
		{
		}

		/// <summary>
		/// Runs once before first use and builds the shared instance without a given connection.
		/// </summary>
		static qryReportSummaryDataAdapter()
		{
			m_Instance = new qryReportSummaryDataAdapter();
		}
		
		/// <summary>
		/// All callers share this one object and its commands.
		/// </summary>
		public static qryReportSummaryDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
