using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The qryScriptRuleDataHasEmptyStringInsteadOfNullService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class qryScriptRuleDataHasEmptyStringInsteadOfNullService : qryScriptRuleDataHasEmptyStringInsteadOfNullServiceBase
	{
		private static qryScriptRuleDataHasEmptyStringInsteadOfNullService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public qryScriptRuleDataHasEmptyStringInsteadOfNullService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection so that the query sees the caller's uncommitted work.
		/// </summary>
		public qryScriptRuleDataHasEmptyStringInsteadOfNullService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static qryScriptRuleDataHasEmptyStringInsteadOfNullService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once before Instance is first read, so every caller gets the same object and a
		/// single connection.
		/// </summary>
		static qryScriptRuleDataHasEmptyStringInsteadOfNullService()
		{
			m_Instance = new qryScriptRuleDataHasEmptyStringInsteadOfNullService();       
		}
		#endregion		
	}
}
