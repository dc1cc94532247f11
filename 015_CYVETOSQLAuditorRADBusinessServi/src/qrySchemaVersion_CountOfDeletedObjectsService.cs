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
	public partial class qrySchemaVersion_CountOfDeletedObjectsService : qrySchemaVersion_CountOfDeletedObjectsServiceBase
	{
		private static qrySchemaVersion_CountOfDeletedObjectsService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="qrySchemaVersion_CountOfDeletedObjectsService">qrySchemaVersion_CountOfDeletedObjectsService</see> class.
		/// </summary>
		public qrySchemaVersion_CountOfDeletedObjectsService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="qrySchemaVersion_CountOfDeletedObjectsService">qrySchemaVersion_CountOfDeletedObjectsService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public qrySchemaVersion_CountOfDeletedObjectsService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once per process before the type is first used, so Instance is always assigned
		/// before any read. The shared instance is built through the default constructor and opens
		/// its own connection.
		/// </summary>
		static qrySchemaVersion_CountOfDeletedObjectsService()
		{
			m_Instance = new qrySchemaVersion_CountOfDeletedObjectsService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="qrySchemaVersion_CountOfDeletedObjectsService">qrySchemaVersion_CountOfDeletedObjectsService</see> class.
		/// </summary>
		public static qrySchemaVersion_CountOfDeletedObjectsService Instance
		{
			get
			{
				// Every caller gets this same object, so they share its connection and any
				// transaction set on it.
				return m_Instance;
			}
		}
		#endregion
	}
}
