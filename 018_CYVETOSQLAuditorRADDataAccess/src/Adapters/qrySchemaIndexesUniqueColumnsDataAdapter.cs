/*
 * Exposes qrySchemaIndexesUniqueColumnsDataAdapterBase as a public concrete type plus one shared
 * instance. Both constructors forward unchanged, so all behaviour comes from the base.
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
  public class qrySchemaIndexesUniqueColumnsDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qrySchemaIndexesUniqueColumnsDataAdapterBase
  {
                                                    
    /// <summary>
    /// Holds the shared object; it is written only in the static constructor.
    /// </summary>
    private static qrySchemaIndexesUniqueColumnsDataAdapter m_Instance;

    public qrySchemaIndexesUniqueColumnsDataAdapter(DatabaseConnection dbconnection) 
      : base(dbconnection)
    {
    }

    public qrySchemaIndexesUniqueColumnsDataAdapter() 
      : base()
    {
    }

    /// <summary>
    /// Executed by the runtime once, before Instance is first read; the instance is built without
    /// any DatabaseConnection passed in.
    /// </summary>
    static qrySchemaIndexesUniqueColumnsDataAdapter()
    {
      m_Instance = new qrySchemaIndexesUniqueColumnsDataAdapter();
    }

    public static qrySchemaIndexesUniqueColumnsDataAdapter Instance
    {
      get
      {
        return m_Instance;
      }
    }

  }
}
