using System.Data;
using System.Data.OleDb;

using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;



namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Strongly-typed data adapter that wraps a .NET IDataAdapter object and implements all database commands required to manage the collection of tblOptionsDataType objects
	/// </summary>
	public class tblOptionsDataTypeDataAdapter : tblOptionsDataTypeDataAdapterBase
	{
	  /// <summary>
	  /// A shared instance, built once by the static constructor with its own connection.
	  /// </summary>
	  private static tblOptionsDataTypeDataAdapter m_Instance;
		/// <summary>
		/// Initializes a new instance of the data access object using the predefined connection and transaction objects provided by the calling object
		/// </summary>
    public tblOptionsDataTypeDataAdapter(DatabaseConnection dbconnection) : base(dbconnection) { }

    /// <summary>
    /// Initializes a new instance of the data access object
    /// </summary>
    public tblOptionsDataTypeDataAdapter()
    {
    }

    /// <summary>
    /// Runs once, before Instance is first read, so Instance is never null.
    /// </summary>
    static tblOptionsDataTypeDataAdapter()
    {
      m_Instance = new tblOptionsDataTypeDataAdapter();
    }

    public static tblOptionsDataTypeDataAdapter Instance
    {
      get { return m_Instance; }
    }
	}
}
