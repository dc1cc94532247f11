using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class viewtblRuleExceptService : viewtblRuleExceptServiceBase
	{
		private static viewtblRuleExceptService m_Instance;
		/// <summary>
		/// The static constructor runs once, before the first use of the type. It builds the single
		/// shared instance on a new connection of its own.
		/// </summary>
		static viewtblRuleExceptService()
		{
			// The instance uses the default constructor, so it never shares a caller's
			// transaction. Use the connection constructor when a transaction must be shared.
			m_Instance = new viewtblRuleExceptService();
		}

		/// <summary>
		/// Constructor
		/// </summary>
		public viewtblRuleExceptService() : base() {}

		/// <summary>
		/// Overloaded Constructor
		/// </summary>
		/// <param name="connection"><see cref="RAD.AppFramework.Data.DatabaseConnection"/> for the datasource</param>
		public viewtblRuleExceptService(DatabaseConnection connection) : base(connection) {}

		///<summary>
		/// A singleton implementation of the viewtblRuleExceptService class.
		///</summary>
		public static viewtblRuleExceptService Instance	{
			// Every caller of Instance gets the same object and therefore the same connection.
			get	{ return m_Instance; }
		}
	}
}
