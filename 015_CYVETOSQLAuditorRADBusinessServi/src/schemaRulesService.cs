/*
 * Supplies a single shared schemaRulesService through Instance, set up once by the static
 * constructor with the parameterless constructor, whose base creates its own DatabaseConnection.
 * Callers who want a separate instance on their own connection use the constructor that takes a
 * DatabaseConnection, which leaves Instance untouched.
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
	/// Provides data and methods for managing the schemaRules table.
	/// </summary>
	public partial class schemaRulesService : schemaRulesServiceBase
	{
		private static schemaRulesService m_Instance;
		#region Constructors
    	public schemaRulesService() 
    	{
    	}
    
    	public schemaRulesService(DatabaseConnection connection) : base(connection)
    	{
    	}	
    	#endregion constructors
    
    	#region Singleton
    	static schemaRulesService()
    	{
			m_Instance = new schemaRulesService();
    	}
    	
    	public static schemaRulesService Instance 
    	{
			get 
			{
				return m_Instance;
			}
    	}
    	#endregion Singleton

    	
  	}
}
