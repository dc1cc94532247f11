using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Class gp_schemaUserDataTypes_SelectAllService. Defines operations related to to gp_schemaUserDataTypes_SelectAll table.
	/// </summary>
	public partial class gp_schemaUserDataTypes_SelectAllService : gp_schemaUserDataTypes_SelectAllServiceBase
	{
		private static gp_schemaUserDataTypes_SelectAllService m_Instance;				
		/// <summary>
		/// Uses the base constructor that creates a private connection.
		/// </summary>
		public gp_schemaUserDataTypes_SelectAllService() {
		}

		/// <summary>
		/// Shares the caller's connection and transaction, so operations can be grouped with other
		/// services.
		/// </summary>
		public gp_schemaUserDataTypes_SelectAllService (DatabaseConnection connection) : base (connection) {
		}

		#region "Singleton Pattern"

		/// <summary>
		/// The static constructor runs once, so a single shared instance is created.
		/// </summary>
		static gp_schemaUserDataTypes_SelectAllService() {
			m_Instance = new gp_schemaUserDataTypes_SelectAllService();
		}

		/// <summary>
		/// Static readonly property whish returns a singleton instance of the class.
		/// </summary>
		public static gp_schemaUserDataTypes_SelectAllService Instance {
			// Returns that single instance every time.
			get {
				return m_Instance;
			}
		}

		#endregion
	}
}
