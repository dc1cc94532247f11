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
	public partial class gp_schemaVersionTemp_SelectAllService : gp_schemaVersionTemp_SelectAllServiceBase
	{
		private static gp_schemaVersionTemp_SelectAllService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="gp_schemaVersionTemp_SelectAllService">gp_schemaVersionTemp_SelectAllService</see> class.
		/// </summary>
		public gp_schemaVersionTemp_SelectAllService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="gp_schemaVersionTemp_SelectAllService">gp_schemaVersionTemp_SelectAllService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public gp_schemaVersionTemp_SelectAllService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once per process before first use, so Instance is set before any caller can read
		/// it; that instance builds its own connection.
		/// </summary>
		static gp_schemaVersionTemp_SelectAllService()
		{
			m_Instance = new gp_schemaVersionTemp_SelectAllService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="gp_schemaVersionTemp_SelectAllService">gp_schemaVersionTemp_SelectAllService</see> class.
		/// </summary>
		public static gp_schemaVersionTemp_SelectAllService Instance
		{
			get
			{
				// Returns the one shared object, so its connection is used by every caller.
				return m_Instance;
			}
		}
		#endregion
	}
}
