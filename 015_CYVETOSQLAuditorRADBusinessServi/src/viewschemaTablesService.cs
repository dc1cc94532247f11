using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using DataAccess = CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Business service class for the viewschemaTables table.
	/// </summary>
	public partial class viewschemaTablesService : Base.viewschemaTablesServiceBase
	{
		private static viewschemaTablesService m_Instance;
		
		/// <summary>
		/// Relies on the base constructor to open a private connection.
		/// </summary>
		public viewschemaTablesService()
		{
		}

		/// <summary>
		/// Lets callers run this service inside their own transaction in place of the shared one.
		/// </summary>
		public viewschemaTablesService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// The static constructor builds the shared instance once, on first use of the type; every
		/// user of Instance shares its connection.
		/// </summary>
		static viewschemaTablesService()
		{
			m_Instance = new viewschemaTablesService(); // Create the static Instance of the BusinessService for the viewschemaTables table.
		}
		
		///<summary>
		/// Static Instance property for the viewschemaTablesService, for ease of use.
		///</summary>
		public static viewschemaTablesService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
