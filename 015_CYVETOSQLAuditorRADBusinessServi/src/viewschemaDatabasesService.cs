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
	public partial class viewschemaDatabasesService : CYVETO.SQLAuditor.RAD.BusinessService.Base.viewschemaDatabasesServiceBase
	{
		private static viewschemaDatabasesService m_Instance;
	
		/// <Summary>
		/// Constructor for the service
		/// </Summary>
		public viewschemaDatabasesService():base()
		{
		}

		/// <Summary>
		/// Constructor for the service class
		/// </Summary>
		/// <param name="connection">Connection to be used by service</param>
		public viewschemaDatabasesService(DatabaseConnection connection):
			base(connection)
		{
		}

		/// <Summary>
		/// Static Instance for the service class
		/// </Summary>
		static viewschemaDatabasesService()
		{
			// Use the class instance if custom constructor does not need to run
			m_Instance = new viewschemaDatabasesService();
		}

		/// <Summary>
		/// Static Instance for the service class
		/// </Summary>
		public static viewschemaDatabasesService Instance
		{
			// Shared single instance on its own connection; build the service with a connection
			// when a shared transaction is needed.
			get	
			{
				// Created by the static constructor before first use, so this never returns null.
				return m_Instance;
			}
		}

	}
}
