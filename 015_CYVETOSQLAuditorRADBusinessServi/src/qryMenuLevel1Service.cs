using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Class qryMenuLevel1Service. Defines operations related to to qryMenuLevel1 table.
	/// </summary>
	public partial class qryMenuLevel1Service : qryMenuLevel1ServiceBase
	{
		private static qryMenuLevel1Service m_Instance;				
		/// <summary>
		/// Uses the base class's parameterless constructor.
		/// </summary>
		public qryMenuLevel1Service() {
		}

		/// <summary>
		/// Shares the caller's connection and transaction.
		/// </summary>
		public qryMenuLevel1Service (DatabaseConnection connection) : base (connection) {
		}

		#region "Singleton Pattern"

		/// <summary>
		/// Runs once per type, so only one shared instance is ever built.
		/// </summary>
		static qryMenuLevel1Service() {
			m_Instance = new qryMenuLevel1Service();
		}

		/// <summary>
		/// Static readonly property whish returns a singleton instance of the class.
		/// </summary>
		public static qryMenuLevel1Service Instance {
			// Returns that one instance on every call.
			get {
				return m_Instance;
			}
		}

		#endregion
	}
}
