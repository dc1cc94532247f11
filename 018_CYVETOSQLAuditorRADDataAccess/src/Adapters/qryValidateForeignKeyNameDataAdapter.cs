/*
 * Public concrete type for qryValidateForeignKeyNameDataAdapterBase with one shared default
 * object. Constructors forward to the base unchanged, and Instance always returns the object made
 * by the static constructor.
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
  public class qryValidateForeignKeyNameDataAdapter : CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base.qryValidateForeignKeyNameDataAdapterBase
  {
                                                    
    /// <summary>
    /// Never reassigned after type initialization.
    /// </summary>
    private static qryValidateForeignKeyNameDataAdapter m_Instance;

    public qryValidateForeignKeyNameDataAdapter(DatabaseConnection dbconnection) 
      : base(dbconnection)
    {
    }

    public qryValidateForeignKeyNameDataAdapter() 
      : base()
    {
    }

    /// <summary>
    /// Runs once; it uses the parameterless constructor, so no DatabaseConnection is supplied.
    /// </summary>
    static qryValidateForeignKeyNameDataAdapter()
    {
      m_Instance = new qryValidateForeignKeyNameDataAdapter();
    }

    public static qryValidateForeignKeyNameDataAdapter Instance
    {
      get
      {
        return m_Instance;
      }
    }

  }
}
