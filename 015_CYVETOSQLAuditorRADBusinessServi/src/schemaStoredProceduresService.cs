using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Class schemaStoredProceduresService. Defines operations related to to schemaStoredProcedures table.
	/// </summary>
	public partial class schemaStoredProceduresService : schemaStoredProceduresServiceBase
	{
		private static schemaStoredProceduresService m_Instance;				
		/// <summary>
		/// Creates a private connection through the base constructor.
		/// </summary>
		public schemaStoredProceduresService() {
		}

		/// <summary>
		/// Shares the connection and transaction passed in, so work can run inside one transaction.
		/// </summary>
		public schemaStoredProceduresService (DatabaseConnection connection) : base (connection) {
		}

		#region "Singleton Pattern"

		/// <summary>
		/// The static constructor runs once, before Instance is first read.
		/// </summary>
		static schemaStoredProceduresService() {
			m_Instance = new schemaStoredProceduresService();
		}

		/// <summary>
		/// Static readonly property whish returns a singleton instance of the class.
		/// </summary>
		public static schemaStoredProceduresService Instance {
			// Returns the same shared object on every call.
			get {
				return m_Instance;
			}
		}

		#endregion
	}
}
