namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the schemaVersionTemp DataAdapter.
	/// </summary>
	/// <tablename>schemaVersionTemp</tablename>
	public class schemaVersionTempDataAdapter : schemaVersionTempDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor.
		/// </summary>
		private static schemaVersionTempDataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the schemaVersionTempDataAdapter class.
		/// </summary>
		public schemaVersionTempDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the schemaVersionTempDataAdapter class.
		/// </summary>
		public schemaVersionTempDataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the schemaVersionTempDataAdapter class.
		/// </summary>
		static schemaVersionTempDataAdapter()
		{
			// Runs once, before the first use of the class, so Instance never returns null; the
			// shared adapter is built without a caller-supplied connection.
			m_Instance = new schemaVersionTempDataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the schemaVersionTempDataAdapter class.
		/// </summary>
		public static schemaVersionTempDataAdapter Instance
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
