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
	public partial class gp_schemaTables_SelectAllService : gp_schemaTables_SelectAllServiceBase
	{
		private static gp_schemaTables_SelectAllService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="gp_schemaTables_SelectAllService">gp_schemaTables_SelectAllService</see> class.
		/// </summary>
		public gp_schemaTables_SelectAllService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="gp_schemaTables_SelectAllService">gp_schemaTables_SelectAllService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public gp_schemaTables_SelectAllService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once before the type is first used; the shared instance is built by the default
		/// constructor and so opens its own connection.
		/// </summary>
		static gp_schemaTables_SelectAllService()
		{
			m_Instance = new gp_schemaTables_SelectAllService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="gp_schemaTables_SelectAllService">gp_schemaTables_SelectAllService</see> class.
		/// </summary>
		public static gp_schemaTables_SelectAllService Instance
		{
			get
			{
				// Every caller gets the same object and shares its connection and transaction
				// state.
				return m_Instance;
			}
		}
		#endregion
	}
}
