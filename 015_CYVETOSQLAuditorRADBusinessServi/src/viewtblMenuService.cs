using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class viewtblMenuService : viewtblMenuServiceBase
	{
		private static viewtblMenuService m_Instance;
		/// <summary>
		/// The static constructor runs once, on first use of the type. It creates the shared
		/// instance on its own new connection.
		/// </summary>
		static viewtblMenuService()
		{
			// The instance is built with the default constructor, so it never joins a caller's
			// transaction.
			m_Instance = new viewtblMenuService();
		}

		/// <summary>
		/// Constructor
		/// </summary>
		public viewtblMenuService() : base() {}

		/// <summary>
		/// Overloaded Constructor
		/// </summary>
		/// <param name="connection"><see cref="RAD.AppFramework.Data.DatabaseConnection"/> for the datasource</param>
		public viewtblMenuService(DatabaseConnection connection) : base(connection) {}

		///<summary>
		/// A singleton implementation of the viewtblMenuService class.
		///</summary>
		public static viewtblMenuService Instance	{
			// All callers share this one object and its connection.
			get	{ return m_Instance; }
		}
	}
}
