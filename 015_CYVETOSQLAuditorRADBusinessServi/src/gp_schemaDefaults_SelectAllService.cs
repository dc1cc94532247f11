using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The gp_schemaDefaults_SelectAllService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class gp_schemaDefaults_SelectAllService : gp_schemaDefaults_SelectAllServiceBase
	{
		private static gp_schemaDefaults_SelectAllService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public gp_schemaDefaults_SelectAllService() : base()
		{
		}
		/// <summary>
		/// Uses the caller's connection and transaction.
		/// </summary>
		public gp_schemaDefaults_SelectAllService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static gp_schemaDefaults_SelectAllService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once before Instance is first read, so all callers share one object and its
		/// connection.
		/// </summary>
		static gp_schemaDefaults_SelectAllService()
		{
			m_Instance = new gp_schemaDefaults_SelectAllService();       
		}
		#endregion		
	}
}
