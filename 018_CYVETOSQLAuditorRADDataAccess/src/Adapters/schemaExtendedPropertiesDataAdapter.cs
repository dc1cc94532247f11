using System.Data.OleDb;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters 
{
/// <summary>
/// DataAdapter for the schemaExtendedProperties table
/// </summary>

public class schemaExtendedPropertiesDataAdapter :schemaExtendedPropertiesDataAdapterBase
{

	///<summary>
	/// Singleton for schemaExtendedProperties 
	/// </summary>
	private static schemaExtendedPropertiesDataAdapter m_Instance;
	
	///<summary>
	/// Instance constructor for the schemaExtendedProperties
	/// </summary>
	public schemaExtendedPropertiesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
	{
	}
	
	/// <summary>
	/// The shared Instance is made with this constructor and so uses the base default connection.
	/// </summary>
	public schemaExtendedPropertiesDataAdapter()
	{
	}
	
	///<summary>
	/// Static constructor for the schemaExtendedProperties 
	/// </summary>
	static schemaExtendedPropertiesDataAdapter()
	{
		// Runs once when the type is first touched, giving one adapter to all callers.
		m_Instance = new schemaExtendedPropertiesDataAdapter();
	}

	///<summary>
	/// Instance property for the schemaExtendedProperties 
	/// </summary>
	public static schemaExtendedPropertiesDataAdapter Instance
	{
		get
		{
			// One shared object holds commands and connection state across every caller.
			return m_Instance;
		}
	}
} // End of DataAccess Class


} // End of namespace
