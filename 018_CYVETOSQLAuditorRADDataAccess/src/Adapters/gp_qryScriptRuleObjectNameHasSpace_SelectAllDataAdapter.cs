namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the gp_qryScriptRuleObjectNameHasSpace_SelectAll DataAdapter.
	/// </summary>
	/// <tablename>gp_qryScriptRuleObjectNameHasSpace_SelectAll</tablename>
	public class gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter : gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor and never reassigned.
		/// </summary>
		private static gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter class.
		/// </summary>
		public gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter class.
		/// </summary>
		public gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter class.
		/// </summary>
		static gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter()
		{
			// Runs once, before first use, so Instance never returns null; because the shared
			// adapter caches its save commands on the first Update, later saves by every caller
			// reuse them.
			m_Instance = new gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter class.
		/// </summary>
		public static gp_qryScriptRuleObjectNameHasSpace_SelectAllDataAdapter Instance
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
