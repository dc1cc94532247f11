namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the qrySchemaColumnsForeignKeyCandidates DataAdapter.
	/// </summary>
	/// <tablename>qrySchemaColumnsForeignKeyCandidates</tablename>
	public class qrySchemaColumnsForeignKeyCandidatesDataAdapter : qrySchemaColumnsForeignKeyCandidatesDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor and never reassigned.
		/// </summary>
		private static qrySchemaColumnsForeignKeyCandidatesDataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the qrySchemaColumnsForeignKeyCandidatesDataAdapter class.
		/// </summary>
		public qrySchemaColumnsForeignKeyCandidatesDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the qrySchemaColumnsForeignKeyCandidatesDataAdapter class.
		/// </summary>
		public qrySchemaColumnsForeignKeyCandidatesDataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the qrySchemaColumnsForeignKeyCandidatesDataAdapter class.
		/// </summary>
		static qrySchemaColumnsForeignKeyCandidatesDataAdapter()
		{
			// Runs once, before the first use of the class, so Instance never returns null; the
			// shared adapter is built without a caller-supplied connection or transaction.
			m_Instance = new qrySchemaColumnsForeignKeyCandidatesDataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the qrySchemaColumnsForeignKeyCandidatesDataAdapter class.
		/// </summary>
		public static qrySchemaColumnsForeignKeyCandidatesDataAdapter Instance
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
