using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class tblRuleExceptService : tblRuleExceptServiceBase
	{
		private static tblRuleExceptService m_Instance;
		/// <summary>
		/// The static constructor runs once, on first use of the type. It creates the shared
		/// instance on its own new connection.
		/// </summary>
		static tblRuleExceptService()
		{
			// The instance uses the default constructor, so it never joins a caller's transaction.
			m_Instance = new tblRuleExceptService();
		}

		/// <summary>
		/// Constructor
		/// </summary>
		public tblRuleExceptService() : base() {}

		/// <summary>
		/// Overloaded Constructor
		/// </summary>
		/// <param name="connection"><see cref="RAD.AppFramework.Data.DatabaseConnection"/> for the datasource</param>
		public tblRuleExceptService(DatabaseConnection connection) : base(connection) {}

		///<summary>
		/// A singleton implementation of the tblRuleExceptService class.
		///</summary>
		public static tblRuleExceptService Instance	{
			// All callers share this one object and its connection.
			get	{ return m_Instance; }
		}
	}
}
