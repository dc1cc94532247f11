/*
 * Offers one shared service object, built when the type is first used, plus constructors for
 * separate objects that either open their own connection through the factory or work on a caller's
 * connection.
 */
namespace CYVETO.SQLAuditor.RAD.BusinessService
{
  using CYVETO.SQLAuditor.RAD.Common;
  using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.Data;

  /// <summary>
  /// Business service for the qrySchemaColumnsForeignKeyCandidates table.
  /// </summary>
  public partial class qrySchemaColumnsForeignKeyCandidatesService : qrySchemaColumnsForeignKeyCandidatesServiceBase
  {
    private static qrySchemaColumnsForeignKeyCandidatesService m_Instance;
    public qrySchemaColumnsForeignKeyCandidatesService() : base( ) {}
    /// <summary>
    /// Reuses the caller's connection and transaction, so its reads and updates join that unit of
    /// work.
    /// </summary>
    public qrySchemaColumnsForeignKeyCandidatesService( DatabaseConnection connection ): base( connection ) {}
  
    static qrySchemaColumnsForeignKeyCandidatesService()
    {
      m_Instance = new qrySchemaColumnsForeignKeyCandidatesService();
    }
    
    /// <summary>
    /// Gets an instance of the qrySchemaColumnsForeignKeyCandidatesService business service object. 
    /// </summary>
    public static qrySchemaColumnsForeignKeyCandidatesService Instance
    {
      // Every caller gets the same object and therefore the same DbConnection.
      get{return m_Instance;}
    }
  }
}
