namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using CYVETO.SQLAuditor.RAD.DataAccess;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
	
	/// <summary>
	/// Class: gp_schemaVersion_SelectAllDataAdapter.
	/// </summary>
	public class gp_schemaVersion_SelectAllDataAdapter : gp_schemaVersion_SelectAllDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is never replaced after the
		/// static constructor runs.
		/// </summary>
		private static gp_schemaVersion_SelectAllDataAdapter m_Instance;

		static gp_schemaVersion_SelectAllDataAdapter()
		{
			m_Instance = new gp_schemaVersion_SelectAllDataAdapter();
		}
		
		/// <summary>
		/// Binds the adapter to the given connection and its current transaction, so saves take
		/// part in the caller's transaction.
		/// </summary>
		public gp_schemaVersion_SelectAllDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)  
		{
		}

		/// <summary>
		/// Default constructor.
		/// </summary>
		public gp_schemaVersion_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// Holds an instance of class with a default connection.
		/// </summary>
		public static gp_schemaVersion_SelectAllDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
