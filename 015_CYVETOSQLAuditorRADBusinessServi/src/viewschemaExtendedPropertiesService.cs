/*
 * Supplies one shared instance of the extended properties service. The static constructor builds
 * it once with the parameterless constructor, so it uses a connection from the data object
 * factory. Code that must run on another connection can still build its own instance with the
 * constructor that takes a DatabaseConnection.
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
	public partial class viewschemaExtendedPropertiesService : viewschemaExtendedPropertiesServiceBase
	{
		/// <summary>
		/// Set once by the static constructor; every user of Instance shares this object and its
		/// DbConnection.
		/// </summary>
		private static viewschemaExtendedPropertiesService m_Instance;
		public viewschemaExtendedPropertiesService() : base()
		{
		}
		
		public viewschemaExtendedPropertiesService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// The language runs this constructor once, before the type is first used, so the shared
		/// instance exists before Instance is first read.
		/// </summary>
		static viewschemaExtendedPropertiesService()
		{
			m_Instance = new viewschemaExtendedPropertiesService();
		}

		public static viewschemaExtendedPropertiesService Instance
		{
			get 
			{ 
				return m_Instance;
			}
		}
		
	}
}
