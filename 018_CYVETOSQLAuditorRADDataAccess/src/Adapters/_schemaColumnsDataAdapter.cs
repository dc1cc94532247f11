using System.Data;
using System.Data.OleDb;

using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.Common;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;



namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Strongly-typed data adapter that wraps a .NET IDataAdapter object and implements all database commands required to manage the collection of _schemaColumns objects
	/// </summary>
	public class _schemaColumnsDataAdapter : _schemaColumnsDataAdapterBase
	{
	  /// <summary>
	  /// Created once, in the static constructor, with the parameterless constructor. It therefore
	  /// uses its own connection rather than a caller's transaction.
	  /// </summary>
	  private static _schemaColumnsDataAdapter m_Instance;
		/// <summary>
		/// Initializes a new instance of the data access object using the predefined connection and transaction objects provided by the calling object
		/// </summary>
    public _schemaColumnsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection) { }

    /// <summary>
    /// Initializes a new instance of the data access object
    /// </summary>
    public _schemaColumnsDataAdapter()
    {
    }

    /// <summary>
    /// The runtime runs a static constructor once per type, before the first use, which makes the
    /// shared instance ready by the time Instance is read.
    /// </summary>
    static _schemaColumnsDataAdapter()
    {
      m_Instance = new _schemaColumnsDataAdapter();
    }

    public static _schemaColumnsDataAdapter Instance
    {
      get { return m_Instance; }
    }
	}
}
