/*
 * Holds a shared qryScriptRuleDbCollationVsServerCollationService in a static field, created once
 * by the static constructor before Instance is first read. That instance comes from the
 * parameterless constructor, so through the base it owns its own DatabaseConnection built from
 * DataObjectFactory.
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
	/// Provides data and methods for managing the qryScriptRuleDbCollationVsServerCollation table.
	/// </summary>
	public partial class qryScriptRuleDbCollationVsServerCollationService : qryScriptRuleDbCollationVsServerCollationServiceBase
	{
		private static qryScriptRuleDbCollationVsServerCollationService m_Instance;
		#region Constructors
    	public qryScriptRuleDbCollationVsServerCollationService() 
    	{
    	}
    
    	/// <summary>
    	/// Use this constructor for an instance that works on the caller's connection rather than
    	/// the shared one held by Instance.
    	/// </summary>
    	public qryScriptRuleDbCollationVsServerCollationService(DatabaseConnection connection) : base(connection)
    	{
    	}	
    	#endregion constructors
    
    	#region Singleton
    	static qryScriptRuleDbCollationVsServerCollationService()
    	{
			m_Instance = new qryScriptRuleDbCollationVsServerCollationService();
    	}
    	
    	public static qryScriptRuleDbCollationVsServerCollationService Instance 
    	{
			get 
			{
				return m_Instance;
			}
    	}
    	#endregion Singleton
    	
  	}
}
