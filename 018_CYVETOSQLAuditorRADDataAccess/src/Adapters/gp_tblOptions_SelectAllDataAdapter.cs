namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters 
{
	/// <summary>
	/// Class for the data adapter for the gp_tblOptions_SelectAll database entity.
	/// </summary> 
	public class gp_tblOptions_SelectAllDataAdapter : Base.gp_tblOptions_SelectAllDataAdapterBase
	{
		private static gp_tblOptions_SelectAllDataAdapter m_Instance;

		///<summary>The datbase-access class constructor</summary>
		///<param name="dbconnection">A rad database connection object.</param>
		public gp_tblOptions_SelectAllDataAdapter( global::RAD.AppFramework.Data.DatabaseConnection dbconnection ) : base( dbconnection )
		{
		}

		///<summary>The datbase-access class constructor</summary>
		public gp_tblOptions_SelectAllDataAdapter() : base()
		{
		}

		/// <summary>
		/// The static constructor builds the shared instance once, before first use of the type, so
		/// every caller of Instance shares one adapter and its cache.
		/// </summary>
		static gp_tblOptions_SelectAllDataAdapter()
		{
			m_Instance = new gp_tblOptions_SelectAllDataAdapter();
		}

		///<summary>Static object property for in-memory caching.</summary>
		public static gp_tblOptions_SelectAllDataAdapter Instance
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
