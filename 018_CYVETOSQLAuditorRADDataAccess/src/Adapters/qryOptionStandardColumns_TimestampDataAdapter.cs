/*
 * Concrete, public adapter type over qryOptionStandardColumns_TimestampDataAdapterBase. The two
 * instance constructors pass straight through, and the static constructor creates the single
 * object that Instance returns to every caller.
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
  public class qryOptionStandardColumns_TimestampDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qryOptionStandardColumns_TimestampDataAdapterBase
  {
                                                    
    /// <summary>
    /// Set exactly once, when the type is initialized.
    /// </summary>
    private static qryOptionStandardColumns_TimestampDataAdapter m_Instance;

    public qryOptionStandardColumns_TimestampDataAdapter(DatabaseConnection dbconnection) 
      : base(dbconnection)
    {
    }

    public qryOptionStandardColumns_TimestampDataAdapter() 
      : base()
    {
    }

    /// <summary>
    /// Runs once per process before first use; it builds the instance without a DatabaseConnection
    /// argument.
    /// </summary>
    static qryOptionStandardColumns_TimestampDataAdapter()
    {
      m_Instance = new qryOptionStandardColumns_TimestampDataAdapter();
    }

    public static qryOptionStandardColumns_TimestampDataAdapter Instance
    {
      get
      {
        return m_Instance;
      }
    }

  }
}
