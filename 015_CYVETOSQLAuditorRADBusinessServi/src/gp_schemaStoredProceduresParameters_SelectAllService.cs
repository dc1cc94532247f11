using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Provides business services for the gp_schemaStoredProceduresParameters_SelectAll table.
	/// </summary>
	public partial class gp_schemaStoredProceduresParameters_SelectAllService : gp_schemaStoredProceduresParameters_SelectAllServiceBase
	{
		private static gp_schemaStoredProceduresParameters_SelectAllService m_Instance;
		/// <summary>
		/// Initializes a new instance of the gp_schemaStoredProceduresParameters_SelectAllService class.
		/// </summary>
		public gp_schemaStoredProceduresParameters_SelectAllService()
			: base()
		{
		}

		/// <summary>
		/// Initializes a new instance of the gp_schemaStoredProceduresParameters_SelectAllService class.
		/// </summary>
		/// <param name="connection">DB Connection to use with this service</param>
		public gp_schemaStoredProceduresParameters_SelectAllService(DatabaseConnection connection)
			: base(connection)
		{
		}


		#region Singleton Pattern Implementation

		/// <summary>
		/// Creates the singleton instance of the gp_schemaStoredProceduresParameters_SelectAllService class.
		/// </summary>
		static gp_schemaStoredProceduresParameters_SelectAllService()
		{
			// Runs once before Instance is first used, creating one shared service with its own
			// connection.
			m_Instance = new gp_schemaStoredProceduresParameters_SelectAllService();
		}


		/// <summary>
		/// Gets the singleton instance of the class.
		/// </summary>
		/// <value>An instance of gp_schemaStoredProceduresParameters_SelectAllService.</value>
		public static gp_schemaStoredProceduresParameters_SelectAllService Instance
		{
			// All users of Instance share a single object and connection; construct a new service
			// with a connection when a shared transaction is required.
			get {return m_Instance;}
		}
		#endregion
	}
}
