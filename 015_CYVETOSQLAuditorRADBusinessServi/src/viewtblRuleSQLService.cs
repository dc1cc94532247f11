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
	/// The viewtblRuleSQLService Business Service Deriving from the viewtblRuleSQLServiceBase, and implementing a Singleton.
	/// </summary>
	public partial class viewtblRuleSQLService : viewtblRuleSQLServiceBase
	{
		private static viewtblRuleSQLService m_Instance;
		/// <summary>
		/// The viewtblRuleSQLService constructor based on the viewtblRuleSQLServiceBase constructor.
		/// </summary>
		public viewtblRuleSQLService(): base()
		{
		}

		/// <summary>
		/// The viewtblRuleSQLService constructor based on the viewtblRuleSQLServiceBase constructor.
		/// </summary>
		/// <param name="connection">
		/// The Database Connecion to use.
		/// </param>
		public viewtblRuleSQLService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Initializes the static members to create the singleton instance of this Business Service.
		/// </summary>
		static viewtblRuleSQLService()
		{
			// The static constructor builds the single instance on first use of the type, using
			// the default constructor and therefore its own connection.
			m_Instance = new viewtblRuleSQLService();
		}

		/// <summary>
		/// Gets the singleton instance of the viewtblRuleSQLService Business Service.
		/// </summary>
		public static viewtblRuleSQLService Instance 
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
