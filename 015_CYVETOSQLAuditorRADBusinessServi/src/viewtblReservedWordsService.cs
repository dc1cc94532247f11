namespace CYVETO.SQLAuditor.RAD.BusinessService
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.Data;

  /// <summary>
  /// Business service for the viewtblReservedWords table.
  /// </summary>
  public partial class viewtblReservedWordsService : viewtblReservedWordsServiceBase
  {
    private static viewtblReservedWordsService m_Instance;
    /// <summary>
    /// An instance built here gets its own new connection, apart from Instance.
    /// </summary>
    public viewtblReservedWordsService() : base( ) {}
    public viewtblReservedWordsService( DatabaseConnection connection ): base( connection ) {}
  
    /// <summary>
    /// Runs once per type, before Instance is first read. The shared instance opens its own
    /// connection.
    /// </summary>
    static viewtblReservedWordsService()
    {
      m_Instance = new viewtblReservedWordsService();
    }
    
    /// <summary>
    /// Gets an instance of the viewtblReservedWordsService business service object. 
    /// </summary>
    public static viewtblReservedWordsService Instance
    {
      // Always the same object, so every caller shares its connection and transaction.
      get{return m_Instance;}
    }
  }
}
