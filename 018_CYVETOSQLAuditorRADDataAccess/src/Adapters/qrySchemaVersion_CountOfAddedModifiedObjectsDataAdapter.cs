/*
 * Concrete adapter type over qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapterBase, with a
 * lazily initialized process-wide instance. The constructors add nothing; callers that need their
 * own connection use the DatabaseConnection overload rather than Instance.
 */
using System.Data.OleDb;
using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
  public class qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapterBase
  {
                                                    
    /// <summary>
    /// Written once by the static constructor; Instance returns this same object every time.
    /// </summary>
    private static qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapter m_Instance;

    public qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapter(DatabaseConnection dbconnection) 
      : base(dbconnection)
    {
    }

    public qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapter() 
      : base()
    {
    }

    /// <summary>
    /// The runtime guarantees this runs once, before Instance is first accessed.
    /// </summary>
    static qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapter()
    {
      m_Instance = new qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapter();
    }

    public static qrySchemaVersion_CountOfAddedModifiedObjectsDataAdapter Instance
    {
      get
      {
        return m_Instance;
      }
    }

  }
}
