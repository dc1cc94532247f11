using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters 
{
/// <summary>
/// DataAdapter for the schemaUserDataTypes table
/// </summary>

public class schemaUserDataTypesDataAdapter :schemaUserDataTypesDataAdapterBase
{

	///<summary>
	/// Singleton for schemaUserDataTypes 
	/// </summary>
	private static schemaUserDataTypesDataAdapter m_Instance;
	
	///<summary>
	/// Instance constructor for the schemaUserDataTypes
	/// </summary>
	public schemaUserDataTypesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
	{
	}
	
	/// <summary>
	/// The shared Instance is built through this constructor, so it uses the base default
	/// connection.
	/// </summary>
	public schemaUserDataTypesDataAdapter()
	{
	}
	
	///<summary>
	/// Static constructor for the schemaUserDataTypes 
	/// </summary>
	static schemaUserDataTypesDataAdapter()
	{
		// Built once when the type is first used; later callers all get this object.
		m_Instance = new schemaUserDataTypesDataAdapter();
	}

	///<summary>
	/// Instance property for the schemaUserDataTypes 
	/// </summary>
	public static schemaUserDataTypesDataAdapter Instance
	{
		get
		{
			// All callers share this object and its cached commands.
			return m_Instance;
		}
	}
} // End of DataAccess Class


} // End of namespace
