namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	using System.Data.SqlClient;
	using global::RAD.AppFramework;
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.Data;
	using CYVETO.SQLAuditor.RAD.BusinessService.Base;
	using global::RAD.AppFramework.QueryObjects;

	/// <summary>
	/// Represents the Business Logic for a service that generates its queries using System.Data.SqlClient.SqlCommands
	/// </summary>
	public partial class _schemaColumnsService : _schemaColumnsServiceBase
	{
		private static _schemaColumnsService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="_schemaColumnsService">_schemaColumnsService</see> class.
		/// </summary>
		public _schemaColumnsService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="_schemaColumnsService">_schemaColumnsService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public _schemaColumnsService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once before first use, so Instance is set before any read; the shared instance
		/// opens its own connection.
		/// </summary>
		static _schemaColumnsService()
		{
			m_Instance = new _schemaColumnsService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="_schemaColumnsService">_schemaColumnsService</see> class.
		/// </summary>
		public static _schemaColumnsService Instance
		{
			get
			{
				// All callers share this object, along with its connection and any transaction.
				return m_Instance;
			}
		}
		#endregion
	}
}
