namespace CYVETO.SQLAuditor.RAD.BusinessService
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.Data;

  /// <summary>
  /// Business service for the schemaConstraints table.
  /// </summary>
  public partial class schemaConstraintsService : schemaConstraintsServiceBase
  {
    private static schemaConstraintsService m_Instance;
    /// <summary>
    /// An instance built here opens its own new connection, apart from Instance.
    /// </summary>
    public schemaConstraintsService() : base( ) {}
    public schemaConstraintsService( DatabaseConnection connection ): base( connection ) {}
  
    /// <summary>
    /// Runs once per type, before Instance is first read. The shared instance is built with the
    /// parameterless constructor, so it holds its own connection.
    /// </summary>
    static schemaConstraintsService()
    {
      m_Instance = new schemaConstraintsService();
    }
    
    /// <summary>
    /// Gets an instance of the schemaConstraintsService business service object. 
    /// </summary>
    public static schemaConstraintsService Instance
    {
      // Always the same object, so callers share one connection and transaction.
      get{return m_Instance;}
    }
  }
}
