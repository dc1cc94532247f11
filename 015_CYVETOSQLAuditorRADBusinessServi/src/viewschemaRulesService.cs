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
	/// The viewschemaRulesService Business Service Deriving from the viewschemaRulesServiceBase, and implementing a Singleton.
	/// </summary>
	public partial class viewschemaRulesService : viewschemaRulesServiceBase
	{
		private static viewschemaRulesService m_Instance;
		/// <summary>
		/// The viewschemaRulesService constructor based on the viewschemaRulesServiceBase constructor.
		/// </summary>
		public viewschemaRulesService(): base()
		{
		}

		/// <summary>
		/// The viewschemaRulesService constructor based on the viewschemaRulesServiceBase constructor.
		/// </summary>
		/// <param name="connection">
		/// The Database Connecion to use.
		/// </param>
		public viewschemaRulesService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Initializes the static members to create the singleton instance of this Business Service.
		/// </summary>
		static viewschemaRulesService()
		{
			// The static constructor builds the single instance on first use of the type, using
			// the default constructor and therefore its own connection.
			m_Instance = new viewschemaRulesService();
		}

		/// <summary>
		/// Gets the singleton instance of the viewschemaRulesService Business Service.
		/// </summary>
		public static viewschemaRulesService Instance 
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
