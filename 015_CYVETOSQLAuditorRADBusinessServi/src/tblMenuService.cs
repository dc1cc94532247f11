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
	public partial class tblMenuService : tblMenuServiceBase
	{
		private static tblMenuService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="tblMenuService">tblMenuService</see> class.
		/// </summary>
		public tblMenuService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="tblMenuService">tblMenuService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public tblMenuService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once before the type is first used, so Instance is set before any read; it opens
		/// its own connection.
		/// </summary>
		static tblMenuService()
		{
			m_Instance = new tblMenuService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="tblMenuService">tblMenuService</see> class.
		/// </summary>
		public static tblMenuService Instance
		{
			get
			{
				// One object, with its connection, is shared by all callers.
				return m_Instance;
			}
		}
		#endregion
	}
}
