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
	public partial class schemaDependantsService : schemaDependantsServiceBase
	{
		private static schemaDependantsService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="schemaDependantsService">schemaDependantsService</see> class.
		/// </summary>
		public schemaDependantsService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="schemaDependantsService">schemaDependantsService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public schemaDependantsService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once before the type is first used, assigning Instance before any read; that
		/// instance has its own connection.
		/// </summary>
		static schemaDependantsService()
		{
			m_Instance = new schemaDependantsService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="schemaDependantsService">schemaDependantsService</see> class.
		/// </summary>
		public static schemaDependantsService Instance
		{
			get
			{
				// All callers receive this same object, so they also share its connection and
				// transaction state.
				return m_Instance;
			}
		}
		#endregion
	}
}
