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
	public partial class schemaUserDataTypesService : schemaUserDataTypesServiceBase
	{
		private static schemaUserDataTypesService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="schemaUserDataTypesService">schemaUserDataTypesService</see> class.
		/// </summary>
		public schemaUserDataTypesService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="schemaUserDataTypesService">schemaUserDataTypesService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public schemaUserDataTypesService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once before first use of the type; the shared instance is built by the default
		/// constructor and so holds a separate connection.
		/// </summary>
		static schemaUserDataTypesService()
		{
			m_Instance = new schemaUserDataTypesService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="schemaUserDataTypesService">schemaUserDataTypesService</see> class.
		/// </summary>
		public static schemaUserDataTypesService Instance
		{
			get
			{
				// Every caller shares this object, its connection and any transaction on it.
				return m_Instance;
			}
		}
		#endregion
	}
}
