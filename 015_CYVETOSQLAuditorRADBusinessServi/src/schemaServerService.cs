/*
 * Keeps one schemaServerService in a static field, filled by the static constructor before
 * Instance is first read, so every reader of Instance gets the same object. The constructor that
 * takes a DatabaseConnection passes it to schemaServerServiceBase and yields a separate instance.
 * The parameterless constructor adds nothing of its own.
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
	/// Provides data and methods for managing the schemaServer table.
	/// </summary>
	public partial class schemaServerService : schemaServerServiceBase
	{
		private static schemaServerService m_Instance;
		#region Constructors
    	public schemaServerService() 
    	{
    	}
    
    	public schemaServerService(DatabaseConnection connection) : base(connection)
    	{
    	}	
    	#endregion constructors
    
    	#region Singleton
    	static schemaServerService()
    	{
			m_Instance = new schemaServerService();
    	}
    	
    	public static schemaServerService Instance 
    	{
			get 
			{
				return m_Instance;
			}
    	}
    	#endregion Singleton

    	
  	}
}
