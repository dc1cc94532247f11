namespace CYVETO.SQLAuditor.RAD.BusinessService
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.Data;

  /// <summary>
  /// Business service for the schemaColumns table.
  /// </summary>
  public partial class schemaColumnsService : schemaColumnsServiceBase
  {
    private static schemaColumnsService m_Instance;
    /// <summary>
    /// An instance built here gets its own new connection, apart from Instance.
    /// </summary>
    public schemaColumnsService() : base( ) {}
    public schemaColumnsService( DatabaseConnection connection ): base( connection ) {}
  
    /// <summary>
    /// Runs once per type, before Instance is first read. The shared instance opens its own
    /// connection.
    /// </summary>
    static schemaColumnsService()
    {
      m_Instance = new schemaColumnsService();
    }
    
    /// <summary>
    /// Gets an instance of the schemaColumnsService business service object. 
    /// </summary>
    public static schemaColumnsService Instance
    {
      // Always the same object, so every caller shares its connection and transaction.
      get{return m_Instance;}
    }
  }
}
