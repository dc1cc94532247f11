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
	/// <see cref="gp_schemaRules_SelectAllDataAdapterBase"/> in the Base namespace.
	/// </remarks>
	public class gp_schemaRules_SelectAllDataAdapter : gp_schemaRules_SelectAllDataAdapterBase
	{
		/// <summary>
		/// One shared adapter per process, created before first use of the class. Callers that need
		/// their own connection or transaction should construct a new adapter instead.
		/// </summary>
		private static gp_schemaRules_SelectAllDataAdapter m_Instance;

		/// <summary>
	   	/// Constructor that takes an existing database connection, which can be provided automatically by
		/// a <see cref="DataObjectFactory"/> or manually.
	   	/// </summary>
	   	/// <param name="dbconnection">A DatabaseConnection containing connection and transaction information.</param>
		public gp_schemaRules_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Constructor, initializes class variables.
		/// </summary>
		public gp_schemaRules_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// The static constructor runs once, so Instance is never null. It uses the parameterless
		/// constructor, so the shared adapter never receives a DatabaseConnection here.
		/// </summary>
		static gp_schemaRules_SelectAllDataAdapter()
		{
			m_Instance = new gp_schemaRules_SelectAllDataAdapter();
		}

		public static gp_schemaRules_SelectAllDataAdapter Instance
		{
			get{ return m_Instance;}
		}
	}
}
