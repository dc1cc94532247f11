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
	/// Business service class for the qryRulesAll table.
	/// </summary>
	public partial class qryRulesAllService : Base.qryRulesAllServiceBase
	{
		private static qryRulesAllService m_Instance;
		
		/// <summary>
		/// Uses the base default connection.
		/// </summary>
		public qryRulesAllService()
		{
		}

		/// <summary>
		/// Joins the caller's connection and transaction.
		/// </summary>
		public qryRulesAllService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// The shared instance is built once on first use and shared by every caller of Instance.
		/// </summary>
		static qryRulesAllService()
		{
			m_Instance = new qryRulesAllService(); // Create the static Instance of the BusinessService for the qryRulesAll table.
		}
		
		///<summary>
		/// Static Instance property for the qryRulesAllService, for ease of use.
		///</summary>
		public static qryRulesAllService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
