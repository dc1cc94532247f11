namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the tblReservedWords DataAdapter.
	/// </summary>
	/// <tablename>tblReservedWords</tablename>
	public class tblReservedWordsDataAdapter : tblReservedWordsDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor and never reassigned.
		/// </summary>
		private static tblReservedWordsDataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the tblReservedWordsDataAdapter class.
		/// </summary>
		public tblReservedWordsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the tblReservedWordsDataAdapter class.
		/// </summary>
		public tblReservedWordsDataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the tblReservedWordsDataAdapter class.
		/// </summary>
		static tblReservedWordsDataAdapter()
		{
			// Runs once per application domain, before the first use of the class, so Instance
			// never returns null; this shared instance is built with the parameterless constructor
			// and so carries no caller-supplied connection or transaction.
			m_Instance = new tblReservedWordsDataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the tblReservedWordsDataAdapter class.
		/// </summary>
		public static tblReservedWordsDataAdapter Instance
		{
			get
			{
				// Every caller gets the same object, so any connection or command state set on it
				// is seen by all of them.
				return m_Instance;
			}
		}
	}
}
