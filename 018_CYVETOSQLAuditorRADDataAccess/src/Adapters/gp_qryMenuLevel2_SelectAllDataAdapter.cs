namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the gp_qryMenuLevel2_SelectAll DataAdapter.
	/// </summary>
	/// <tablename>gp_qryMenuLevel2_SelectAll</tablename>
	public class gp_qryMenuLevel2_SelectAllDataAdapter : gp_qryMenuLevel2_SelectAllDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor and never reassigned.
		/// </summary>
		private static gp_qryMenuLevel2_SelectAllDataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the gp_qryMenuLevel2_SelectAllDataAdapter class.
		/// </summary>
		public gp_qryMenuLevel2_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the gp_qryMenuLevel2_SelectAllDataAdapter class.
		/// </summary>
		public gp_qryMenuLevel2_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the gp_qryMenuLevel2_SelectAllDataAdapter class.
		/// </summary>
		static gp_qryMenuLevel2_SelectAllDataAdapter()
		{
			// Runs once, before the first use of the class, so Instance never returns null; the
			// shared adapter is built without a caller-supplied connection.
			m_Instance = new gp_qryMenuLevel2_SelectAllDataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the gp_qryMenuLevel2_SelectAllDataAdapter class.
		/// </summary>
		public static gp_qryMenuLevel2_SelectAllDataAdapter Instance
		{
			get
			{
				// Every caller gets the same object, so any state set on it by one caller is seen
				// by all of them.
				return m_Instance;
			}
		}
	}
}
