using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The gp_schemaColumns_SelectAllService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class gp_schemaColumns_SelectAllService : gp_schemaColumns_SelectAllServiceBase
	{
		private static gp_schemaColumns_SelectAllService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public gp_schemaColumns_SelectAllService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection so that column reads can join the caller's transaction.
		/// </summary>
		public gp_schemaColumns_SelectAllService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static gp_schemaColumns_SelectAllService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once per application domain, so all callers share one object and its connection.
		/// </summary>
		static gp_schemaColumns_SelectAllService()
		{
			m_Instance = new gp_schemaColumns_SelectAllService();       
		}
		#endregion		
	}
}
