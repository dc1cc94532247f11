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
	public partial class schemaIndexesService : schemaIndexesServiceBase
	{
		private static schemaIndexesService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="schemaIndexesService">schemaIndexesService</see> class.
		/// </summary>
		public schemaIndexesService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="schemaIndexesService">schemaIndexesService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public schemaIndexesService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once before first use; the shared instance opens its own connection through the
		/// default constructor.
		/// </summary>
		static schemaIndexesService()
		{
			m_Instance = new schemaIndexesService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="schemaIndexesService">schemaIndexesService</see> class.
		/// </summary>
		public static schemaIndexesService Instance
		{
			get
			{
				// Every caller shares this object and the connection it holds.
				return m_Instance;
			}
		}
		#endregion
	}
}
