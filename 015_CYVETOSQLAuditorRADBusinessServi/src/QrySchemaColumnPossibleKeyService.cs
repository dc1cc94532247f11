namespace CYVETO.SQLAuditor.RAD.BusinessService
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.Data;

  /// <summary>
  /// Business service for the QrySchemaColumnPossibleKey table.
  /// </summary>
  public partial class QrySchemaColumnPossibleKeyService : QrySchemaColumnPossibleKeyServiceBase
  {
    private static QrySchemaColumnPossibleKeyService m_Instance;
    /// <summary>
    /// An instance built here gets its own new connection, apart from Instance.
    /// </summary>
    public QrySchemaColumnPossibleKeyService() : base( ) {}
    public QrySchemaColumnPossibleKeyService( DatabaseConnection connection ): base( connection ) {}
  
    /// <summary>
    /// Runs once per type, before Instance is first read. The shared instance opens its own
    /// connection through the parameterless constructor.
    /// </summary>
    static QrySchemaColumnPossibleKeyService()
    {
      m_Instance = new QrySchemaColumnPossibleKeyService();
    }
    
    /// <summary>
    /// Gets an instance of the QrySchemaColumnPossibleKeyService business service object. 
    /// </summary>
    public static QrySchemaColumnPossibleKeyService Instance
    {
      // Always the same object, so every caller shares its connection and transaction.
      get{return m_Instance;}
    }
  }
}
