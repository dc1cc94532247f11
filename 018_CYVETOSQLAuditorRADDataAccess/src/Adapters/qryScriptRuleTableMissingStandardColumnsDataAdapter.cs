namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the qryScriptRuleTableMissingStandardColumns DataAdapter.
	/// </summary>
	/// <tablename>qryScriptRuleTableMissingStandardColumns</tablename>
	public class qryScriptRuleTableMissingStandardColumnsDataAdapter : qryScriptRuleTableMissingStandardColumnsDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor and never reassigned.
		/// </summary>
		private static qryScriptRuleTableMissingStandardColumnsDataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the qryScriptRuleTableMissingStandardColumnsDataAdapter class.
		/// </summary>
		public qryScriptRuleTableMissingStandardColumnsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the qryScriptRuleTableMissingStandardColumnsDataAdapter class.
		/// </summary>
		public qryScriptRuleTableMissingStandardColumnsDataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the qryScriptRuleTableMissingStandardColumnsDataAdapter class.
		/// </summary>
		static qryScriptRuleTableMissingStandardColumnsDataAdapter()
		{
			// Runs once, before the first use of the class, so Instance never returns null; the
			// shared adapter is built without a caller-supplied connection or transaction.
			m_Instance = new qryScriptRuleTableMissingStandardColumnsDataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the qryScriptRuleTableMissingStandardColumnsDataAdapter class.
		/// </summary>
		public static qryScriptRuleTableMissingStandardColumnsDataAdapter Instance
		{
			get
			{
				// Every caller gets the same object, so any connection or command state set on it
				// by one caller is seen by all of them.
				return m_Instance;
			}
		}
	}
}
