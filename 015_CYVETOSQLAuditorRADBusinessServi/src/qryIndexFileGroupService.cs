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
	public partial class qryIndexFileGroupService : qryIndexFileGroupServiceBase
	{
		private static qryIndexFileGroupService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="qryIndexFileGroupService">qryIndexFileGroupService</see> class.
		/// </summary>
		public qryIndexFileGroupService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="qryIndexFileGroupService">qryIndexFileGroupService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public qryIndexFileGroupService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once, before the type is first used; the shared instance is built with its own
		/// connection from the default constructor.
		/// </summary>
		static qryIndexFileGroupService()
		{
			m_Instance = new qryIndexFileGroupService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="qryIndexFileGroupService">qryIndexFileGroupService</see> class.
		/// </summary>
		public static qryIndexFileGroupService Instance
		{
			get
			{
				// All callers share this one object, including its connection and any transaction
				// on it.
				return m_Instance;
			}
		}
		#endregion
	}
}
