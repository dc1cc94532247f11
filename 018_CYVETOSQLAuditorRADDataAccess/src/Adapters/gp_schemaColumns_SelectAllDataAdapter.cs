#region

using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// This DataAdapter class manages interaction between the typed DataAccess objects and the database.
	/// </summary>
	/// <remarks>
	/// Located in the DataAccess Adapters namespace, this class  inherits from the non-typed 
	/// <see cref="gp_schemaColumns_SelectAllDataAdapterBase"/> in the Base namespace.
	/// </remarks>
	public class gp_schemaColumns_SelectAllDataAdapter : gp_schemaColumns_SelectAllDataAdapterBase
	{
		/// <summary>
		/// One shared adapter for the whole process. Callers that need a separate connection or
		/// transaction should create their own instance with the connection constructor.
		/// </summary>
		private static gp_schemaColumns_SelectAllDataAdapter m_Instance;

		/// <summary>
	   	/// Constructor that takes an existing database connection, which can be provided automatically by
		/// a <see cref="DataObjectFactory"/> or manually.
	   	/// </summary>
	   	/// <param name="dbconnection">A DatabaseConnection containing connection and transaction information.</param>
		public gp_schemaColumns_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Constructor, initializes class variables.
		/// </summary>
		public gp_schemaColumns_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// Runs exactly once, before Instance is first read, so the getter needs no locking or null
		/// check. The parameterless constructor leaves the connection to the base defaults.
		/// </summary>
		static gp_schemaColumns_SelectAllDataAdapter()
		{
			m_Instance = new gp_schemaColumns_SelectAllDataAdapter();
		}

		public static gp_schemaColumns_SelectAllDataAdapter Instance
		{
			get{ return m_Instance;}
		}
	}
}
