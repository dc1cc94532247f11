namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the qryValidateTriggerName DataAdapter.
	/// </summary>
	/// <tablename>qryValidateTriggerName</tablename>
	public class qryValidateTriggerNameDataAdapter : qryValidateTriggerNameDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor and never reassigned.
		/// </summary>
		private static qryValidateTriggerNameDataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the qryValidateTriggerNameDataAdapter class.
		/// </summary>
		public qryValidateTriggerNameDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the qryValidateTriggerNameDataAdapter class.
		/// </summary>
		public qryValidateTriggerNameDataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the qryValidateTriggerNameDataAdapter class.
		/// </summary>
		static qryValidateTriggerNameDataAdapter()
		{
			// Runs once, before the first use of the class, so Instance never returns null; the
			// shared adapter is built without a caller-supplied connection.
			m_Instance = new qryValidateTriggerNameDataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the qryValidateTriggerNameDataAdapter class.
		/// </summary>
		public static qryValidateTriggerNameDataAdapter Instance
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
