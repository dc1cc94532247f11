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
	public partial class tblReservedWordsService : tblReservedWordsServiceBase
	{
		private static tblReservedWordsService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="tblReservedWordsService">tblReservedWordsService</see> class.
		/// </summary>
		public tblReservedWordsService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="tblReservedWordsService">tblReservedWordsService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public tblReservedWordsService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once before the type is first used; the shared instance is built through the
		/// default constructor with its own connection.
		/// </summary>
		static tblReservedWordsService()
		{
			m_Instance = new tblReservedWordsService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="tblReservedWordsService">tblReservedWordsService</see> class.
		/// </summary>
		public static tblReservedWordsService Instance
		{
			get
			{
				// Every caller receives this same object and its connection.
				return m_Instance;
			}
		}
		#endregion
	}
}
