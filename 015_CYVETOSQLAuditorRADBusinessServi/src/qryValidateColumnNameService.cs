using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Class qryValidateColumnNameService. Defines operations related to to qryValidateColumnName table.
	/// </summary>
	public partial class qryValidateColumnNameService : qryValidateColumnNameServiceBase
	{
		private static qryValidateColumnNameService m_Instance;				
		/// <summary>
		/// Takes the base constructor that creates a private connection.
		/// </summary>
		public qryValidateColumnNameService() {
		}

		/// <summary>
		/// Shares a connection and transaction supplied by the caller.
		/// </summary>
		public qryValidateColumnNameService (DatabaseConnection connection) : base (connection) {
		}

		#region "Singleton Pattern"

		/// <summary>
		/// The static constructor runs once, so exactly one shared instance exists.
		/// </summary>
		static qryValidateColumnNameService() {
			m_Instance = new qryValidateColumnNameService();
		}

		/// <summary>
		/// Static readonly property whish returns a singleton instance of the class.
		/// </summary>
		public static qryValidateColumnNameService Instance {
			// Returns that single instance every time.
			get {
				return m_Instance;
			}
		}

		#endregion
	}
}
