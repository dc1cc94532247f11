using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;


namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The gp_schemaViews_SelectAllService Business Service Deriving from the gp_schemaViews_SelectAllServiceBase, and implementing a Singleton.
	/// </summary>
	public partial class gp_schemaViews_SelectAllService : gp_schemaViews_SelectAllServiceBase
	{
		private static gp_schemaViews_SelectAllService m_Instance;
		/// <summary>
		/// The gp_schemaViews_SelectAllService constructor based on the gp_schemaViews_SelectAllServiceBase constructor.
		/// </summary>
		public gp_schemaViews_SelectAllService(): base()
		{
		}

		/// <summary>
		/// The gp_schemaViews_SelectAllService constructor based on the gp_schemaViews_SelectAllServiceBase constructor.
		/// </summary>
		/// <param name="connection">
		/// The Database Connecion to use.
		/// </param>
		public gp_schemaViews_SelectAllService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Initializes the static members to create the singleton instance of this Business Service.
		/// </summary>
		static gp_schemaViews_SelectAllService()
		{
			// The static constructor builds the single instance on first use of the type, using
			// the default constructor and therefore its own connection.
			m_Instance = new gp_schemaViews_SelectAllService();
		}

		/// <summary>
		/// Gets the singleton instance of the gp_schemaViews_SelectAllService Business Service.
		/// </summary>
		public static gp_schemaViews_SelectAllService Instance 
		{
			get 
			{
				// Every caller receives the same instance and so shares its connection and
				// adapter.
				return m_Instance;
			}
		}
	}
}
