namespace CYVETO.SQLAuditor.RAD.BusinessService
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.Data;

  /// <summary>
  /// Business service for the schemaTriggers table.
  /// </summary>
  public partial class schemaTriggersService : schemaTriggersServiceBase
  {
    private static schemaTriggersService m_Instance;
    /// <summary>
    /// An instance built here gets its own new connection, apart from Instance.
    /// </summary>
    public schemaTriggersService() : base( ) {}
    public schemaTriggersService( DatabaseConnection connection ): base( connection ) {}
  
    /// <summary>
    /// Runs once per type, before Instance is first read. The shared instance uses its own new
    /// connection.
    /// </summary>
    static schemaTriggersService()
    {
      m_Instance = new schemaTriggersService();
    }
    
    /// <summary>
    /// Gets an instance of the schemaTriggersService business service object. 
    /// </summary>
    public static schemaTriggersService Instance
    {
      // Always the same object, so all callers share its connection and transaction.
      get{return m_Instance;}
    }
  }
}
