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
	public partial class viewtblReportService : viewtblReportServiceBase
	{
		private static viewtblReportService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="viewtblReportService">viewtblReportService</see> class.
		/// </summary>
		public viewtblReportService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="viewtblReportService">viewtblReportService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public viewtblReportService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once before the type is first used; the shared instance gets its own connection
		/// from the default constructor.
		/// </summary>
		static viewtblReportService()
		{
			m_Instance = new viewtblReportService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="viewtblReportService">viewtblReportService</see> class.
		/// </summary>
		public static viewtblReportService Instance
		{
			get
			{
				// The same object, and so the same connection, goes to every caller.
				return m_Instance;
			}
		}
		#endregion
	}
}
