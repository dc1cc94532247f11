using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The qryScriptRuleDataStartsWithSpaceService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class qryScriptRuleDataStartsWithSpaceService : qryScriptRuleDataStartsWithSpaceServiceBase
	{
		private static qryScriptRuleDataStartsWithSpaceService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public qryScriptRuleDataStartsWithSpaceService() : base()
		{
		}
		/// <summary>
		/// Shares a connection so that this query can run inside the caller's transaction.
		/// </summary>
		public qryScriptRuleDataStartsWithSpaceService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static qryScriptRuleDataStartsWithSpaceService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once per application domain, so Instance always returns the same object and its
		/// connection.
		/// </summary>
		static qryScriptRuleDataStartsWithSpaceService()
		{
			m_Instance = new qryScriptRuleDataStartsWithSpaceService();       
		}
		#endregion		
	}
}
