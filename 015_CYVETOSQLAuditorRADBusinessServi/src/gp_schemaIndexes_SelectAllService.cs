using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class gp_schemaIndexes_SelectAllService : gp_schemaIndexes_SelectAllServiceBase
	{
		private static gp_schemaIndexes_SelectAllService m_Instance;
		/// <summary>
		/// The static constructor runs once, on first use of the type. It creates the shared
		/// instance on its own new connection.
		/// </summary>
		static gp_schemaIndexes_SelectAllService()
		{
			// The instance uses the default constructor, so it never joins a caller's transaction.
			m_Instance = new gp_schemaIndexes_SelectAllService();
		}

		/// <summary>
		/// Constructor
		/// </summary>
		public gp_schemaIndexes_SelectAllService() : base() {}

		/// <summary>
		/// Overloaded Constructor
		/// </summary>
		/// <param name="connection"><see cref="RAD.AppFramework.Data.DatabaseConnection"/> for the datasource</param>
		public gp_schemaIndexes_SelectAllService(DatabaseConnection connection) : base(connection) {}

		///<summary>
		/// A singleton implementation of the gp_schemaIndexes_SelectAllService class.
		///</summary>
		public static gp_schemaIndexes_SelectAllService Instance	{
			// All callers share this one object and its connection.
			get	{ return m_Instance; }
		}
	}
}
