namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the qryValidateRuleName DataAdapter.
	/// </summary>
	/// <tablename>qryValidateRuleName</tablename>
	public class qryValidateRuleNameDataAdapter : qryValidateRuleNameDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor and never reassigned.
		/// </summary>
		private static qryValidateRuleNameDataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the qryValidateRuleNameDataAdapter class.
		/// </summary>
		public qryValidateRuleNameDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the qryValidateRuleNameDataAdapter class.
		/// </summary>
		public qryValidateRuleNameDataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the qryValidateRuleNameDataAdapter class.
		/// </summary>
		static qryValidateRuleNameDataAdapter()
		{
			// Runs once, before the first use of the class, so Instance never returns null; the
			// shared adapter is built without a caller-supplied connection.
			m_Instance = new qryValidateRuleNameDataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the qryValidateRuleNameDataAdapter class.
		/// </summary>
		public static qryValidateRuleNameDataAdapter Instance
		{
			get
			{
				// Every caller gets the same object, so state set on it by one caller is seen by
				// all.
				return m_Instance;
			}
		}
	}
}
