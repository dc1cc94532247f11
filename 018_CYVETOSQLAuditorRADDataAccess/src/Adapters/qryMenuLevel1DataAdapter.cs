namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the qryMenuLevel1 DataAdapter.
	/// </summary>
	/// <tablename>qryMenuLevel1</tablename>
	public class qryMenuLevel1DataAdapter : qryMenuLevel1DataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor.
		/// </summary>
		private static qryMenuLevel1DataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the qryMenuLevel1DataAdapter class.
		/// </summary>
		public qryMenuLevel1DataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the qryMenuLevel1DataAdapter class.
		/// </summary>
		public qryMenuLevel1DataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the qryMenuLevel1DataAdapter class.
		/// </summary>
		static qryMenuLevel1DataAdapter()
		{
			// Runs once, before the first use of the class, so Instance never returns null; the
			// shared adapter is built without a caller-supplied connection.
			m_Instance = new qryMenuLevel1DataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the qryMenuLevel1DataAdapter class.
		/// </summary>
		public static qryMenuLevel1DataAdapter Instance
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
