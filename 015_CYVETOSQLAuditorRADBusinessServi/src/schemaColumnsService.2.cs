using RAD.AppFramework;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.BusinessService;
using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Provides data and methods for managing the schemaColumns table.
	/// </summary>
	public partial class schemaColumnsService : schemaColumnsServiceBase
	{
		#region Constructors
    	/// <summary>
    	/// Through the base default constructor, this instance gets its own connection.
    	/// </summary>
    	public schemaColumnsService() 
    	{
    	}
    
    	/// <summary>
    	/// Reuses the given connection.
    	/// </summary>
    	public schemaColumnsService(DatabaseConnection connection) : base(connection)
    	{
    	}	
    	#endregion constructors
    
    	#region Singleton
    	/// <summary>
    	/// Built once, on first use of the type. Instance always returns this one shared object.
    	/// </summary>
    	static schemaColumnsService()
    	{
			m_Instance = new schemaColumnsService();
    	}
    	
    	public static schemaColumnsService Instance 
    	{
			get 
			{
				return m_Instance;
			}
    	}
    	#endregion Singleton

    	
  	}
}
