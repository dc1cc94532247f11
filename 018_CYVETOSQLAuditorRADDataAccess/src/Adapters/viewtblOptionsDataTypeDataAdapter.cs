using System.Data;
using System.Data.OleDb;

using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;



namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Strongly-typed data adapter that wraps a .NET IDataAdapter object and implements all database commands required to manage the collection of viewtblOptionsDataType objects
	/// </summary>
	public class viewtblOptionsDataTypeDataAdapter : viewtblOptionsDataTypeDataAdapterBase
	{
	  /// <summary>
	  /// Created once with the parameterless constructor, so this shared instance is not tied to
	  /// any caller's connection or transaction.
	  /// </summary>
	  private static viewtblOptionsDataTypeDataAdapter m_Instance;
		/// <summary>
		/// Initializes a new instance of the data access object using the predefined connection and transaction objects provided by the calling object
		/// </summary>
    public viewtblOptionsDataTypeDataAdapter(DatabaseConnection dbconnection) : base(dbconnection) { }

    /// <summary>
    /// Initializes a new instance of the data access object
    /// </summary>
    public viewtblOptionsDataTypeDataAdapter()
    {
    }

    /// <summary>
    /// Runs once per type, before Instance is first read.
    /// </summary>
    static viewtblOptionsDataTypeDataAdapter()
    {
      m_Instance = new viewtblOptionsDataTypeDataAdapter();
    }

    public static viewtblOptionsDataTypeDataAdapter Instance
    {
      get { return m_Instance; }
    }
	}
}
