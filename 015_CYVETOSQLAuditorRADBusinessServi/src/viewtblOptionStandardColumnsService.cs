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
	public partial class viewtblOptionStandardColumnsService : CYVETO.SQLAuditor.RAD.BusinessService.Base.viewtblOptionStandardColumnsServiceBase
	{
		private static viewtblOptionStandardColumnsService m_Instance;
	
		/// <Summary>
		/// Constructor for the service
		/// </Summary>
		public viewtblOptionStandardColumnsService():base()
		{
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public viewtblOptionStandardColumnsService(DatabaseConnection connection):
			base(connection)
		{
		}

		/// <Summary>
		/// Static Instance for the service class
		/// </Summary>
		static viewtblOptionStandardColumnsService()
		{
			// Use the class instance if custom constructor does not need to run
			m_Instance = new viewtblOptionStandardColumnsService();
		}

		/// <Summary>
		/// Static Instance for the service class
		/// </Summary>
		public static viewtblOptionStandardColumnsService Instance
		{
			// One instance is shared by all callers and uses its own connection; code needing a
			// shared transaction should construct the service with a connection instead.
			get	
			{
				// Set once by the static constructor before first use of the class, so this is
				// never null.
				return m_Instance;
			}
		}

	}
}
