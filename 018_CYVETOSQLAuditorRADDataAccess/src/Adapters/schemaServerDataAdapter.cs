/*
 * Public concrete type for schemaServerDataAdapterBase with a shared default instance. Instance is
 * built with the parameterless constructor, so it gets the command names and table mapping but no
 * UseConnectionAndTransaction call, and every caller reuses the change commands its first Update
 * caches.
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
  public class schemaServerDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.schemaServerDataAdapterBase
  {
                                                    
    private static schemaServerDataAdapter m_Instance;

    public schemaServerDataAdapter(DatabaseConnection dbconnection) 
      : base(dbconnection)
    {
    }

    public schemaServerDataAdapter() 
      : base()
    {
    }

    static schemaServerDataAdapter()
    {
      m_Instance = new schemaServerDataAdapter();
    }

    public static schemaServerDataAdapter Instance
    {
      get
      {
        return m_Instance;
      }
    }

  }
}
