/*
 * Shares one tblOptionStandardColumnsService through Instance, built once by the static
 * constructor. Because it comes from the parameterless constructor, the base gives it its own
 * DatabaseConnection from DataObjectFactory, and every caller using Instance runs adapter calls on
 * that connection. Passing a DatabaseConnection instead creates an independent instance on the
 * caller's connection.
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
	/// Provides data and methods for managing the tblOptionStandardColumns table.
	/// </summary>
	public partial class tblOptionStandardColumnsService : tblOptionStandardColumnsServiceBase
	{
		private static tblOptionStandardColumnsService m_Instance;
		#region Constructors
    	public tblOptionStandardColumnsService() 
    	{
    	}
    
    	public tblOptionStandardColumnsService(DatabaseConnection connection) : base(connection)
    	{
    	}	
    	#endregion constructors
    
    	#region Singleton
    	static tblOptionStandardColumnsService()
    	{
			m_Instance = new tblOptionStandardColumnsService();
    	}
    	
    	public static tblOptionStandardColumnsService Instance 
    	{
			get 
			{
				return m_Instance;
			}
    	}
    	#endregion Singleton

    	
  	}
}
