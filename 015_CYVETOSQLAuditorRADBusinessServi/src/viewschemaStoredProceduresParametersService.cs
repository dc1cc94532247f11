using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <Summary>
	/// The concrete service class
	/// </Summary>
	public partial class viewschemaStoredProceduresParametersService : CYVETO.SQLAuditor.RAD.BusinessService.Base.viewschemaStoredProceduresParametersServiceBase
	{
		private static viewschemaStoredProceduresParametersService m_Instance;
	
		/// <Summary>
		/// Constructor for the service
		/// </Summary>
		public viewschemaStoredProceduresParametersService():base()
		{
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public viewschemaStoredProceduresParametersService(DatabaseConnection connection):
			base(connection)
		{
		}

		/// <Summary>
		/// Static Instance for the service class
		/// </Summary>
		static viewschemaStoredProceduresParametersService()
		{
			// Use the class instance if custom constructor does not need to run
			m_Instance = new viewschemaStoredProceduresParametersService();
		}

		/// <Summary>
		/// Static Instance for the service class
		/// </Summary>
		public static viewschemaStoredProceduresParametersService Instance
		{
			// All callers share this one instance and its own connection; for a shared transaction
			// construct the service with a connection.
			get	
			{
				// Assigned by the static constructor before the class is first used, so never null
				// here.
				return m_Instance;
			}
		}

	}
}
