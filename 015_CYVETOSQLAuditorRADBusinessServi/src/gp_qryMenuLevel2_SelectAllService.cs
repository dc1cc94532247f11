using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Provides business services for the gp_qryMenuLevel2_SelectAll table.
	/// </summary>
	public partial class gp_qryMenuLevel2_SelectAllService : gp_qryMenuLevel2_SelectAllServiceBase
	{
		private static gp_qryMenuLevel2_SelectAllService m_Instance;
		/// <summary>
		/// Initializes a new instance of the gp_qryMenuLevel2_SelectAllService class.
		/// </summary>
		public gp_qryMenuLevel2_SelectAllService()
			: base()
		{
		}

		/// <summary>
		/// Initializes a new instance of the gp_qryMenuLevel2_SelectAllService class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public gp_qryMenuLevel2_SelectAllService(DatabaseConnection connection)
			: base(connection)
		{
		}


		#region Singleton Pattern Implementation

		/// <summary>
		/// Creates the singleton instance of the gp_qryMenuLevel2_SelectAllService class.
		/// </summary>
		static gp_qryMenuLevel2_SelectAllService()
		{
			// Runs once before first use of Instance, creating one shared service with its own
			// connection.
			m_Instance = new gp_qryMenuLevel2_SelectAllService();
		}


		/// <summary>
		/// Gets the singleton instance of the class.
		/// </summary>
		/// <value>An instance of gp_qryMenuLevel2_SelectAllService.</value>
		public static gp_qryMenuLevel2_SelectAllService Instance
		{
			// Every caller gets the same object and connection; build a separate instance when a
			// shared transaction is needed.
			get {return m_Instance;}
		}
		#endregion
	}
}
