/*
 * Gives the version view service one shared instance, created once by the static constructor
 * through the parameterless constructor, so it uses a factory-made connection. The constructor
 * taking a DatabaseConnection still lets callers build separate instances on a connection of their
 * own.
 */
using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class viewschemaVersionService : viewschemaVersionServiceBase
	{
		/// <summary>
		/// Assigned by the static constructor; every reader of Instance gets this same object and
		/// its DbConnection.
		/// </summary>
		private static viewschemaVersionService m_Instance;
		public viewschemaVersionService() : base()
		{
		}
		
		public viewschemaVersionService(DatabaseConnection connection) : base(connection)
		{
		}

		static viewschemaVersionService()
		{
			m_Instance = new viewschemaVersionService();
		}

		/// <summary>
		/// Returns the shared object; reading it never creates a new service.
		/// </summary>
		public static viewschemaVersionService Instance
		{
			get 
			{ 
				return m_Instance;
			}
		}
		
	}
}
