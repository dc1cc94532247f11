using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework;
using RAD.AppFramework.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Class gp_tblReport_SelectAllService. Defines operations related to to gp_tblReport_SelectAll table.
	/// </summary>
	public partial class gp_tblReport_SelectAllService : gp_tblReport_SelectAllServiceBase
	{
		private static gp_tblReport_SelectAllService m_Instance;				
		/// <summary>
		/// Uses the base class's parameterless constructor.
		/// </summary>
		public gp_tblReport_SelectAllService() {
		}

		/// <summary>
		/// Passes the caller's connection on so this service can share it.
		/// </summary>
		public gp_tblReport_SelectAllService (DatabaseConnection connection) : base (connection) {
		}

		#region "Singleton Pattern"

		/// <summary>
		/// The static constructor runs once, before Instance is first read.
		/// </summary>
		static gp_tblReport_SelectAllService() {
			m_Instance = new gp_tblReport_SelectAllService();
		}

		/// <summary>
		/// Static readonly property whish returns a singleton instance of the class.
		/// </summary>
		public static gp_tblReport_SelectAllService Instance {
			// All callers get the same object.
			get {
				return m_Instance;
			}
		}

		#endregion
	}
}
