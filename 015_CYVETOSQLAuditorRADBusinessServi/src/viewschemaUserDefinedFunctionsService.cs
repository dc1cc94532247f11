/*
 * Holds a single shared instance of the user-defined functions service, built once by the static
 * constructor with the parameterless constructor and its own factory connection. The public
 * constructors remain available, so callers can still make separate instances, for example ones
 * bound to a connection they already use.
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
	public partial class viewschemaUserDefinedFunctionsService : viewschemaUserDefinedFunctionsServiceBase
	{
		/// <summary>
		/// The static constructor assigns this field, and Instance returns it, so all callers share
		/// one object and one DbConnection.
		/// </summary>
		private static viewschemaUserDefinedFunctionsService m_Instance;
		public viewschemaUserDefinedFunctionsService() : base()
		{
		}
		
		public viewschemaUserDefinedFunctionsService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once, before the type is first used, which guarantees the instance exists before
		/// any read of Instance.
		/// </summary>
		static viewschemaUserDefinedFunctionsService()
		{
			m_Instance = new viewschemaUserDefinedFunctionsService();
		}

		public static viewschemaUserDefinedFunctionsService Instance
		{
			get 
			{ 
				return m_Instance;
			}
		}
		
	}
}
