using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The gp_schemaDatabases_SelectAllService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class gp_schemaDatabases_SelectAllService : gp_schemaDatabases_SelectAllServiceBase
	{
		private static gp_schemaDatabases_SelectAllService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public gp_schemaDatabases_SelectAllService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection so that database reads can join the caller's transaction.
		/// </summary>
		public gp_schemaDatabases_SelectAllService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static gp_schemaDatabases_SelectAllService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once before first use, so Instance returns the same object and connection on every
		/// read.
		/// </summary>
		static gp_schemaDatabases_SelectAllService()
		{
			m_Instance = new gp_schemaDatabases_SelectAllService();       
		}
		#endregion		
	}
}
