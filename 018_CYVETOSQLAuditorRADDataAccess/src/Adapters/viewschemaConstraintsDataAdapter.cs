/*
 * Concrete adapter type over viewschemaConstraintsDataAdapterBase that adds a shared Instance. The
 * constructors forward to the base, and the static constructor builds the single shared object
 * that all callers of Instance receive.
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
  public class viewschemaConstraintsDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.viewschemaConstraintsDataAdapterBase
  {
                                                    
    /// <summary>
    /// Assigned only in the static constructor.
    /// </summary>
    private static viewschemaConstraintsDataAdapter m_Instance;

    public viewschemaConstraintsDataAdapter(DatabaseConnection dbconnection) 
      : base(dbconnection)
    {
    }

    public viewschemaConstraintsDataAdapter() 
      : base()
    {
    }

    /// <summary>
    /// Runs once, before first use of Instance, without passing any DatabaseConnection.
    /// </summary>
    static viewschemaConstraintsDataAdapter()
    {
      m_Instance = new viewschemaConstraintsDataAdapter();
    }

    public static viewschemaConstraintsDataAdapter Instance
    {
      get
      {
        return m_Instance;
      }
    }

  }
}
