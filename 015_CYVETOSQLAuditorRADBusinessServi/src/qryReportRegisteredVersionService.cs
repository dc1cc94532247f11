/*
 * Makes one shared qryReportRegisteredVersionService available through Instance, created by the
 * static constructor with the parameterless constructor. The runtime runs that static constructor
 * once, before Instance is first read, so all callers get the same object. The constructor that
 * takes a connection builds separate instances on the caller's DatabaseConnection.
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
	/// Provides data and methods for managing the qryReportRegisteredVersion table.
	/// </summary>
	public partial class qryReportRegisteredVersionService : qryReportRegisteredVersionServiceBase
	{
		private static qryReportRegisteredVersionService m_Instance;
		#region Constructors
    	public qryReportRegisteredVersionService() 
    	{
    	}
    
    	public qryReportRegisteredVersionService(DatabaseConnection connection) : base(connection)
    	{
    	}	
    	#endregion constructors
    
    	#region Singleton
    	static qryReportRegisteredVersionService()
    	{
			m_Instance = new qryReportRegisteredVersionService();
    	}
    	
    	public static qryReportRegisteredVersionService Instance 
    	{
			get 
			{
				return m_Instance;
			}
    	}
    	#endregion Singleton

    	
  	}
}
