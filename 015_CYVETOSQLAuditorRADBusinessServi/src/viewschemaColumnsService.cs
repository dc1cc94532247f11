/*
 * Exposes one viewschemaColumnsService as Instance, created by the static constructor. The runtime
 * runs that constructor once, before the type is first used, so all readers get the same object.
 * The constructor with a DatabaseConnection forwards it to viewschemaColumnsServiceBase for a
 * separate instance, and the parameterless constructor has an empty body.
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
	/// Provides data and methods for managing the viewschemaColumns table.
	/// </summary>
	public partial class viewschemaColumnsService : viewschemaColumnsServiceBase
	{
		private static viewschemaColumnsService m_Instance;
		#region Constructors
    	public viewschemaColumnsService() 
    	{
    	}
    
    	public viewschemaColumnsService(DatabaseConnection connection) : base(connection)
    	{
    	}	
    	#endregion constructors
    
    	#region Singleton
    	static viewschemaColumnsService()
    	{
			m_Instance = new viewschemaColumnsService();
    	}
    	
    	public static viewschemaColumnsService Instance 
    	{
			get 
			{
				return m_Instance;
			}
    	}
    	#endregion Singleton

    	
  	}
}
