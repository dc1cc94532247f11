/*
 * Gives gp_schemaTriggers_SelectAllDataAdapterBase a public concrete type with a shared default
 * instance. Both instance constructors only forward to the base.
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
  public class gp_schemaTriggers_SelectAllDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.gp_schemaTriggers_SelectAllDataAdapterBase
  {
                                                    
    /// <summary>
    /// Assigned once, by the static constructor, and never reassigned afterwards.
    /// </summary>
    private static gp_schemaTriggers_SelectAllDataAdapter m_Instance;

    public gp_schemaTriggers_SelectAllDataAdapter(DatabaseConnection dbconnection) 
      : base(dbconnection)
    {
    }

    public gp_schemaTriggers_SelectAllDataAdapter() 
      : base()
    {
    }

    /// <summary>
    /// The runtime runs this once, before Instance is first read. If construction throws, every
    /// later use of the type fails with TypeInitializationException.
    /// </summary>
    static gp_schemaTriggers_SelectAllDataAdapter()
    {
      m_Instance = new gp_schemaTriggers_SelectAllDataAdapter();
    }

    public static gp_schemaTriggers_SelectAllDataAdapter Instance
    {
      get
      {
        return m_Instance;
      }
    }

  }
}
