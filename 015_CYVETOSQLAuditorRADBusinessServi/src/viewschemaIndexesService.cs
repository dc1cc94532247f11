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
	public partial class viewschemaIndexesService : viewschemaIndexesServiceBase
	{
		private static viewschemaIndexesService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="viewschemaIndexesService">viewschemaIndexesService</see> class.
		/// </summary>
		public viewschemaIndexesService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="viewschemaIndexesService">viewschemaIndexesService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public viewschemaIndexesService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once before first use of the type, so Instance is assigned before anyone reads it;
		/// it holds its own connection.
		/// </summary>
		static viewschemaIndexesService()
		{
			m_Instance = new viewschemaIndexesService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="viewschemaIndexesService">viewschemaIndexesService</see> class.
		/// </summary>
		public static viewschemaIndexesService Instance
		{
			get
			{
				// Callers all share this object and whatever connection or transaction it carries.
				return m_Instance;
			}
		}
		#endregion
	}
}
