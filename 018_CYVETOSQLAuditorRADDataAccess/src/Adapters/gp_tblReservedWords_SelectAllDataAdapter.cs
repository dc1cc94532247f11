namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters 
{
	/// <summary>
	/// Class for the data adapter for the gp_tblReservedWords_SelectAll database entity.
	/// </summary> 
	public class gp_tblReservedWords_SelectAllDataAdapter : Base.gp_tblReservedWords_SelectAllDataAdapterBase
	{
		private static gp_tblReservedWords_SelectAllDataAdapter m_Instance;

		///<summary>The datbase-access class constructor</summary>
		///<param name="dbconnection">A rad database connection object.</param>
		public gp_tblReservedWords_SelectAllDataAdapter( global::RAD.AppFramework.Data.DatabaseConnection dbconnection ) : base( dbconnection )
		{
		}

		///<summary>The datbase-access class constructor</summary>
		public gp_tblReservedWords_SelectAllDataAdapter() : base()
		{
		}

		/// <summary>
		/// The static constructor builds the shared instance once, before first use of the type, so
		/// every caller of Instance reads the same adapter and its in-memory cache.
		/// </summary>
		static gp_tblReservedWords_SelectAllDataAdapter()
		{
			m_Instance = new gp_tblReservedWords_SelectAllDataAdapter();
		}

		///<summary>Static object property for in-memory caching.</summary>
		public static gp_tblReservedWords_SelectAllDataAdapter Instance
		{
			get
			{
				// Always the one instance made by the static constructor, never null and never
				// replaced.
				return m_Instance;
			}
		}
	}
}
