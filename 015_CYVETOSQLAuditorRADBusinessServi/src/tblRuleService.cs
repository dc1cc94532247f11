using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The tblRuleService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class tblRuleService : tblRuleServiceBase
	{
		private static tblRuleService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public tblRuleService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection and transaction.
		/// </summary>
		public tblRuleService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static tblRuleService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once, so every caller of Instance shares one object and one connection.
		/// </summary>
		static tblRuleService()
		{
			m_Instance = new tblRuleService();       
		}
		#endregion		
	}
}
