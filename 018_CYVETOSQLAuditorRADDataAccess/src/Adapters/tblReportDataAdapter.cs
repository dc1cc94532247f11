using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters 
{
/// <summary>
/// DataAdapter for the tblReport table
/// </summary>

public class tblReportDataAdapter :tblReportDataAdapterBase
{

	///<summary>
	/// Singleton for tblReport 
	/// </summary>
	private static tblReportDataAdapter m_Instance;
	
	///<summary>
	/// Instance constructor for the tblReport
	/// </summary>
	public tblReportDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
	{
	}
	
	/// <summary>
	/// Leaves connection setup to the base defaults; the shared Instance is made this way.
	/// </summary>
	public tblReportDataAdapter()
	{
	}
	
	///<summary>
	/// Static constructor for the tblReport 
	/// </summary>
	static tblReportDataAdapter()
	{
		// Runs once on first use of the type; the single instance uses the default connection set
		// up by the parameterless constructor.
		m_Instance = new tblReportDataAdapter();
	}

	///<summary>
	/// Instance property for the tblReport 
	/// </summary>
	public static tblReportDataAdapter Instance
	{
		get
		{
			// Every caller gets this one object, which holds commands and connection state between
			// calls.
			return m_Instance;
		}
	}
} // End of DataAccess Class


} // End of namespace
