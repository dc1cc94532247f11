namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using CYVETO.SQLAuditor.RAD.DataAccess;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
	
	/// <summary>
	/// Class: gp_tblRule_SelectAllDataAdapter.
	/// </summary>
	public class gp_tblRule_SelectAllDataAdapter : gp_tblRule_SelectAllDataAdapterBase
	{
		/// <summary>
		/// One shared adapter is created once per process by the static constructor and handed out
		/// through Instance.
		/// </summary>
		private static gp_tblRule_SelectAllDataAdapter m_Instance;

		static gp_tblRule_SelectAllDataAdapter()
		{
			m_Instance = new gp_tblRule_SelectAllDataAdapter();
		}
		
		/// <summary>
		/// Use this overload to join the caller's connection and transaction instead of the default
		/// one.
		/// </summary>
		public gp_tblRule_SelectAllDataAdapter(global::RAD.AppFramework.Data.DatabaseConnection dbconnection) : base(dbconnection)  
		{
		}

		/// <summary>
		/// Default constructor.
		/// </summary>
		public gp_tblRule_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// Holds an instance of class with a default connection.
		/// </summary>
		public static gp_tblRule_SelectAllDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
