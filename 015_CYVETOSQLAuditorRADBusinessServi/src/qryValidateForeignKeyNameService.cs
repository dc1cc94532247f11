/*
 * Offers a shared qryValidateForeignKeyNameService via Instance, built once by the static
 * constructor, and also lets callers create their own instances. The shared one comes from the
 * parameterless constructor, so it holds a DatabaseConnection the base creates from
 * DataObjectFactory. The other constructor binds an instance to the caller's connection.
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
	/// Provides data and methods for managing the qryValidateForeignKeyName table.
	/// </summary>
	public partial class qryValidateForeignKeyNameService : qryValidateForeignKeyNameServiceBase
	{
		private static qryValidateForeignKeyNameService m_Instance;
		#region Constructors
    	public qryValidateForeignKeyNameService() 
    	{
    	}
    
    	public qryValidateForeignKeyNameService(DatabaseConnection connection) : base(connection)
    	{
    	}	
    	#endregion constructors
    
    	#region Singleton
    	static qryValidateForeignKeyNameService()
    	{
			m_Instance = new qryValidateForeignKeyNameService();
    	}
    	
    	public static qryValidateForeignKeyNameService Instance 
    	{
			get 
			{
				return m_Instance;
			}
    	}
    	#endregion Singleton

    	
  	}
}
