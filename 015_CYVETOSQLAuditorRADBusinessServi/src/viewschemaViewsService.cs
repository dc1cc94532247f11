namespace CYVETO.SQLAuditor.RAD.BusinessService
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.Data;

  /// <summary>
  /// Business service for the viewschemaViews table.
  /// </summary>
  public partial class viewschemaViewsService : viewschemaViewsServiceBase
  {
    private static viewschemaViewsService m_Instance;
    /// <summary>
    /// An instance built here gets its own new connection, apart from Instance.
    /// </summary>
    public viewschemaViewsService() : base( ) {}
    public viewschemaViewsService( DatabaseConnection connection ): base( connection ) {}
  
    /// <summary>
    /// Runs once per type, before Instance is first read. The shared instance holds its own
    /// connection.
    /// </summary>
    static viewschemaViewsService()
    {
      m_Instance = new viewschemaViewsService();
    }
    
    /// <summary>
    /// Gets an instance of the viewschemaViewsService business service object. 
    /// </summary>
    public static viewschemaViewsService Instance
    {
      // Always the same object, so callers share one connection and transaction.
      get{return m_Instance;}
    }
  }
}
