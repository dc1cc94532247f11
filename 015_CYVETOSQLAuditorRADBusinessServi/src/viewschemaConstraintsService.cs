/*
 * Provides one shared viewschemaConstraintsService through Instance, made once by the static
 * constructor via the parameterless constructor. Through viewschemaConstraintsServiceBase, it
 * therefore owns a DatabaseConnection wrapped from DataObjectFactory. Callers who need their own
 * connection use the DatabaseConnection constructor, which yields a separate instance and leaves
 * Instance as it is.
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
	/// Provides data and methods for managing the viewschemaConstraints table.
	/// </summary>
	public partial class viewschemaConstraintsService : viewschemaConstraintsServiceBase
	{
		private static viewschemaConstraintsService m_Instance;
		#region Constructors
    	public viewschemaConstraintsService() 
    	{
    	}
    
    	public viewschemaConstraintsService(DatabaseConnection connection) : base(connection)
    	{
    	}	
    	#endregion constructors
    
    	#region Singleton
    	static viewschemaConstraintsService()
    	{
			m_Instance = new viewschemaConstraintsService();
    	}
    	
    	public static viewschemaConstraintsService Instance 
    	{
			get 
			{
				return m_Instance;
			}
    	}
    	#endregion Singleton
    	
  	}
}
