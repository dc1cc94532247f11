using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Class schemaViewsService. Defines operations related to to schemaViews table.
	/// </summary>
	public partial class schemaViewsService : schemaViewsServiceBase
	{
		private static schemaViewsService m_Instance;				
		/// <summary>
		/// Uses the base constructor that creates its own connection.
		/// </summary>
		public schemaViewsService() {
		}

		/// <summary>
		/// Joins the caller's connection and transaction.
		/// </summary>
		public schemaViewsService (DatabaseConnection connection) : base (connection) {
		}

		#region "Singleton Pattern"

		/// <summary>
		/// Runs once per type, so only one shared instance is ever created.
		/// </summary>
		static schemaViewsService() {
			m_Instance = new schemaViewsService();
		}

		/// <summary>
		/// Static readonly property whish returns a singleton instance of the class.
		/// </summary>
		public static schemaViewsService Instance {
			// Always returns the one instance built in the static constructor.
			get {
				return m_Instance;
			}
		}

		#endregion
	}
}
