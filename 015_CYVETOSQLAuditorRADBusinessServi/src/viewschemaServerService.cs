using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Class viewschemaServerService. Defines operations related to to viewschemaServer table.
	/// </summary>
	public partial class viewschemaServerService : viewschemaServerServiceBase
	{
		private static viewschemaServerService m_Instance;				
		/// <summary>
		/// Takes the base constructor that creates a private connection.
		/// </summary>
		public viewschemaServerService() {
		}

		/// <summary>
		/// Shares the caller's connection and transaction.
		/// </summary>
		public viewschemaServerService (DatabaseConnection connection) : base (connection) {
		}

		#region "Singleton Pattern"

		/// <summary>
		/// The static constructor runs once per type, before the first use of Instance, so the
		/// shared instance is built exactly once.
		/// </summary>
		static viewschemaServerService() {
			m_Instance = new viewschemaServerService();
		}

		/// <summary>
		/// Static readonly property whish returns a singleton instance of the class.
		/// </summary>
		public static viewschemaServerService Instance {
			// Every caller gets the same object, which holds one private connection.
			get {
				return m_Instance;
			}
		}

		#endregion
	}
}
