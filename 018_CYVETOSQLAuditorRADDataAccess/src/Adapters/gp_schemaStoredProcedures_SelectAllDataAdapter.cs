#region

using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

#endregion

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	/// <summary>
	/// Data access object for the gp_schemaStoredProcedures_SelectAll table
	/// </summary>
	public class gp_schemaStoredProcedures_SelectAllDataAdapter : gp_schemaStoredProcedures_SelectAllDataAdapterBase
	{
		/// <summary>
		/// Constructor for when building immediatly
		/// </summary>
		public gp_schemaStoredProcedures_SelectAllDataAdapter(DatabaseConnection dbconnection)
			: base(dbconnection)
		{
		}

		/// <summary>
		/// Constructor for when building immediatly
		/// </summary>
		public gp_schemaStoredProcedures_SelectAllDataAdapter()
		{
			
            
		}

		/// <summary>
		/// The static constructor creates the shared instance once, before the class is first used;
		/// that instance is built without a connection.
		/// </summary>
		static gp_schemaStoredProcedures_SelectAllDataAdapter()
		{
			m_Instance = new gp_schemaStoredProcedures_SelectAllDataAdapter();
		}

		#region instancebuilder
		/// <summary>
		/// Instance of the class for use in a singleton pattern (as per MS samples)
		/// </summary>
		private static gp_schemaStoredProcedures_SelectAllDataAdapter m_Instance;

		/// <summary>
		/// The singleton reference to this class
		/// </summary>
		public static gp_schemaStoredProcedures_SelectAllDataAdapter Instance
		{
			// Every caller gets the same object, so the cached commands and connection state are
			// shared between callers.
			get { return m_Instance;}
		}
		#endregion

	}
}
