using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Class schemaDatabasesService. Defines operations related to to schemaDatabases table.
	/// </summary>
	public partial class schemaDatabasesService : schemaDatabasesServiceBase
	{
		private static schemaDatabasesService m_Instance;				
		/// <summary>
		/// Uses the base constructor that creates a private connection.
		/// </summary>
		public schemaDatabasesService() {
		}

		/// <summary>
		/// Shares the caller's connection and transaction.
		/// </summary>
		public schemaDatabasesService (DatabaseConnection connection) : base (connection) {
		}

		#region "Singleton Pattern"

		/// <summary>
		/// Built once per type, before the first read of Instance.
		/// </summary>
		static schemaDatabasesService() {
			m_Instance = new schemaDatabasesService();
		}

		/// <summary>
		/// Static readonly property whish returns a singleton instance of the class.
		/// </summary>
		public static schemaDatabasesService Instance {
			// Every caller shares this one object and its connection.
			get {
				return m_Instance;
			}
		}

		#endregion
	}
}
