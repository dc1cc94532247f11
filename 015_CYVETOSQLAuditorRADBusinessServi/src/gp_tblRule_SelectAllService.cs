namespace CYVETO.SQLAuditor.RAD.BusinessService
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.Data;

  /// <summary>
  /// Business service for the gp_tblRule_SelectAll table.
  /// </summary>
  public partial class gp_tblRule_SelectAllService : gp_tblRule_SelectAllServiceBase
  {
    private static gp_tblRule_SelectAllService m_Instance;
    /// <summary>
    /// An instance built here gets its own new connection, apart from Instance.
    /// </summary>
    public gp_tblRule_SelectAllService() : base( ) {}
    public gp_tblRule_SelectAllService( DatabaseConnection connection ): base( connection ) {}
  
    /// <summary>
    /// Runs once per type, before Instance is first read. The shared instance holds its own
    /// connection.
    /// </summary>
    static gp_tblRule_SelectAllService()
    {
      m_Instance = new gp_tblRule_SelectAllService();
    }
    
    /// <summary>
    /// Gets an instance of the gp_tblRule_SelectAllService business service object. 
    /// </summary>
    public static gp_tblRule_SelectAllService Instance
    {
      // Always the same object, so all callers share one connection and transaction.
      get{return m_Instance;}
    }
  }
}
