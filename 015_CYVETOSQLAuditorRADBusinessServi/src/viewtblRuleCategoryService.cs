using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The viewtblRuleCategoryService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class viewtblRuleCategoryService : viewtblRuleCategoryServiceBase
	{
		private static viewtblRuleCategoryService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public viewtblRuleCategoryService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection and transaction.
		/// </summary>
		public viewtblRuleCategoryService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static viewtblRuleCategoryService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once, so Instance always returns the same object and connection to every caller.
		/// </summary>
		static viewtblRuleCategoryService()
		{
			m_Instance = new viewtblRuleCategoryService();       
		}
		#endregion		
	}
}
