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
	public partial class qrySchemaVersion_CountOfAddedModifiedObjectsService : qrySchemaVersion_CountOfAddedModifiedObjectsServiceBase
	{
		private static qrySchemaVersion_CountOfAddedModifiedObjectsService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="qrySchemaVersion_CountOfAddedModifiedObjectsService">qrySchemaVersion_CountOfAddedModifiedObjectsService</see> class.
		/// </summary>
		public qrySchemaVersion_CountOfAddedModifiedObjectsService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="qrySchemaVersion_CountOfAddedModifiedObjectsService">qrySchemaVersion_CountOfAddedModifiedObjectsService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public qrySchemaVersion_CountOfAddedModifiedObjectsService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once per process before the type is first used, assigning m_Instance. The instance
		/// is built through the default constructor, so it opens its own connection.
		/// </summary>
		static qrySchemaVersion_CountOfAddedModifiedObjectsService()
		{
			m_Instance = new qrySchemaVersion_CountOfAddedModifiedObjectsService();
		}
		#endregion
	}
}
