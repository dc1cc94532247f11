namespace CYVETO.SQLAuditor.RAD.BusinessService
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.Data;

  /// <summary>
  /// Business service for the gp_schemaConstraints_SelectAll table.
  /// </summary>
  public partial class gp_schemaConstraints_SelectAllService : gp_schemaConstraints_SelectAllServiceBase
  {
    private static gp_schemaConstraints_SelectAllService m_Instance;
    /// <summary>
    /// An instance built here gets its own new connection, apart from Instance.
    /// </summary>
    public gp_schemaConstraints_SelectAllService() : base( ) {}
    public gp_schemaConstraints_SelectAllService( DatabaseConnection connection ): base( connection ) {}
  
    /// <summary>
    /// Runs once per type, before Instance is first read. The shared instance is built with the
    /// parameterless constructor and holds its own connection.
    /// </summary>
    static gp_schemaConstraints_SelectAllService()
    {
      m_Instance = new gp_schemaConstraints_SelectAllService();
    }
    
    /// <summary>
    /// Gets an instance of the gp_schemaConstraints_SelectAllService business service object. 
    /// </summary>
    public static gp_schemaConstraints_SelectAllService Instance
    {
      // Always the same object, so callers share its connection and transaction.
      get{return m_Instance;}
    }
  }
}
