using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Class qrySchemaColumnsClusteredIndexCandidatesStatsService. Defines operations related to to qrySchemaColumnsClusteredIndexCandidatesStats table.
	/// </summary>
	public partial class qrySchemaColumnsClusteredIndexCandidatesStatsService : qrySchemaColumnsClusteredIndexCandidatesStatsServiceBase
	{
		private static qrySchemaColumnsClusteredIndexCandidatesStatsService m_Instance;				
		/// <summary>
		/// Falls through to the base constructor, which is not shown here.
		/// </summary>
		public qrySchemaColumnsClusteredIndexCandidatesStatsService() {
		}

		/// <summary>
		/// Hands the caller's connection to the base class, so this service shares that connection
		/// and its transaction.
		/// </summary>
		public qrySchemaColumnsClusteredIndexCandidatesStatsService (DatabaseConnection connection) : base (connection) {
		}

		#region "Singleton Pattern"

		/// <summary>
		/// The static constructor runs once per type, so a single shared instance is created before
		/// Instance is first read.
		/// </summary>
		static qrySchemaColumnsClusteredIndexCandidatesStatsService() {
			m_Instance = new qrySchemaColumnsClusteredIndexCandidatesStatsService();
		}

		/// <summary>
		/// Static readonly property whish returns a singleton instance of the class.
		/// </summary>
		public static qrySchemaColumnsClusteredIndexCandidatesStatsService Instance {
			// Always returns the same instance.
			get {
				return m_Instance;
			}
		}

		#endregion
	}
}
