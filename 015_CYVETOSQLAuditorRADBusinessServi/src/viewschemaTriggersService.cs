namespace CYVETO.SQLAuditor.RAD.BusinessService
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.Data;

  /// <summary>
  /// Business service for the viewschemaTriggers table.
  /// </summary>
  public partial class viewschemaTriggersService : viewschemaTriggersServiceBase
  {
    private static viewschemaTriggersService m_Instance;
    /// <summary>
    /// Each instance built here gets its own new connection, apart from Instance.
    /// </summary>
    public viewschemaTriggersService() : base( ) {}
    public viewschemaTriggersService( DatabaseConnection connection ): base( connection ) {}
  
    /// <summary>
    /// Runs once per type, before Instance is first read. The shared instance therefore holds its
    /// own connection from the parameterless constructor.
    /// </summary>
    static viewschemaTriggersService()
    {
      m_Instance = new viewschemaTriggersService();
    }
    
    /// <summary>
    /// Gets an instance of the viewschemaTriggersService business service object. 
    /// </summary>
    public static viewschemaTriggersService Instance
    {
      // Always the same object, so every caller of Instance shares its connection and transaction.
      get{return m_Instance;}
    }
  }
}
