using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using DataAccess = CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Business service class for the QryTablePrimaryKeySummary table.
	/// </summary>
	public partial class QryTablePrimaryKeySummaryService : Base.QryTablePrimaryKeySummaryServiceBase
	{
		private static QryTablePrimaryKeySummaryService m_Instance;
		
		/// <summary>
		/// Uses the base's default connection.
		/// </summary>
		public QryTablePrimaryKeySummaryService()
		{
		}

		/// <summary>
		/// Pass a connection to join an existing transaction, not the shared instance's.
		/// </summary>
		public QryTablePrimaryKeySummaryService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once per application domain; the shared instance and its connection live as long as
		/// it does.
		/// </summary>
		static QryTablePrimaryKeySummaryService()
		{
			m_Instance = new QryTablePrimaryKeySummaryService(); // Create the static Instance of the BusinessService for the QryTablePrimaryKeySummary table.
		}
		
		///<summary>
		/// Static Instance property for the QryTablePrimaryKeySummaryService, for ease of use.
		///</summary>
		public static QryTablePrimaryKeySummaryService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
