namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Common;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

	/// <summary>
	/// Represents the Data Access Layer for the qrySchemaIndexesClusteredColumns DataAdapter.
	/// </summary>
	/// <tablename>qrySchemaIndexesClusteredColumns</tablename>
	public class qrySchemaIndexesClusteredColumnsDataAdapter : qrySchemaIndexesClusteredColumnsDataAdapterBase
	{
		/// <summary>
		/// Holds the single shared adapter returned by Instance; it is set once by the static
		/// constructor and never reassigned.
		/// </summary>
		private static qrySchemaIndexesClusteredColumnsDataAdapter m_Instance;

		/// <summary>
		/// Initializes an instance of the qrySchemaIndexesClusteredColumnsDataAdapter class.
		/// </summary>
		public qrySchemaIndexesClusteredColumnsDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}

		/// <summary>
		/// Initializes an instance of the qrySchemaIndexesClusteredColumnsDataAdapter class.
		/// </summary>
		public qrySchemaIndexesClusteredColumnsDataAdapter()
		{
		}

		/// <summary>
		/// Initializes the static members on the qrySchemaIndexesClusteredColumnsDataAdapter class.
		/// </summary>
		static qrySchemaIndexesClusteredColumnsDataAdapter()
		{
			// Runs once, before the first use of the class, so Instance never returns null; the
			// shared adapter is built without a caller-supplied connection.
			m_Instance = new qrySchemaIndexesClusteredColumnsDataAdapter();
		}

		/// <summary>
		/// Returns a static instance of the qrySchemaIndexesClusteredColumnsDataAdapter class.
		/// </summary>
		public static qrySchemaIndexesClusteredColumnsDataAdapter Instance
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
