/*
 * Hands out one shared tblRuleCategoryService through Instance. The static constructor creates it
 * once before first access, using the parameterless constructor, so the instance gets a
 * DatabaseConnection of its own from the base. The constructor that takes a DatabaseConnection
 * gives a separate instance bound to the caller's connection.
 */
using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.BusinessService;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Provides data and methods for managing the tblRuleCategory table.
	/// </summary>
	public partial class tblRuleCategoryService : tblRuleCategoryServiceBase
	{
		private static tblRuleCategoryService m_Instance;
		#region Constructors
    	public tblRuleCategoryService() 
    	{
    	}
    
    	public tblRuleCategoryService(DatabaseConnection connection) : base(connection)
    	{
    	}	
    	#endregion constructors
    
    	#region Singleton
    	static tblRuleCategoryService()
    	{
			m_Instance = new tblRuleCategoryService();
    	}
    	
    	public static tblRuleCategoryService Instance 
    	{
			get 
			{
				return m_Instance;
			}
    	}
    	#endregion Singleton
    	
  	}
}
