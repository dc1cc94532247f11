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
	public partial class schemaKeysService : schemaKeysServiceBase
	{
		private static schemaKeysService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="schemaKeysService">schemaKeysService</see> class.
		/// </summary>
		public schemaKeysService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="schemaKeysService">schemaKeysService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public schemaKeysService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once before the type is first used, so Instance is never read unset; it carries its
		/// own connection.
		/// </summary>
		static schemaKeysService()
		{
			m_Instance = new schemaKeysService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="schemaKeysService">schemaKeysService</see> class.
		/// </summary>
		public static schemaKeysService Instance
		{
			get
			{
				// All callers get this single object and its connection.
				return m_Instance;
			}
		}
		#endregion
	}
}
