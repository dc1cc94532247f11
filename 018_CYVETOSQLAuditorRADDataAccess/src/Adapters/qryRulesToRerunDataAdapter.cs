namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the qryRulesToRerun DataAdapter.
	/// </summary>
	/// <tablename>qryRulesToRerun</tablename>
	public class qryRulesToRerunDataAdapter : qryRulesToRerunDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor and never reassigned.
		/// </summary>
		private static qryRulesToRerunDataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the qryRulesToRerunDataAdapter class.
		/// </summary>
		public qryRulesToRerunDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the qryRulesToRerunDataAdapter class.
		/// </summary>
		public qryRulesToRerunDataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the qryRulesToRerunDataAdapter class.
		/// </summary>
		static qryRulesToRerunDataAdapter()
		{
			// Runs once, before the first use of the class, so Instance never returns null; the
			// shared adapter is built without a caller-supplied connection.
			m_Instance = new qryRulesToRerunDataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the qryRulesToRerunDataAdapter class.
		/// </summary>
		public static qryRulesToRerunDataAdapter Instance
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
