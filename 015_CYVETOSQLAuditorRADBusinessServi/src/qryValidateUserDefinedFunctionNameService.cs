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
	public partial class qryValidateUserDefinedFunctionNameService : qryValidateUserDefinedFunctionNameServiceBase
	{
		private static qryValidateUserDefinedFunctionNameService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="qryValidateUserDefinedFunctionNameService">qryValidateUserDefinedFunctionNameService</see> class.
		/// </summary>
		public qryValidateUserDefinedFunctionNameService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="qryValidateUserDefinedFunctionNameService">qryValidateUserDefinedFunctionNameService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public qryValidateUserDefinedFunctionNameService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once per process before the type is first used, so Instance is always set when
		/// read. The shared instance is built by the default constructor and opens its own
		/// connection.
		/// </summary>
		static qryValidateUserDefinedFunctionNameService()
		{
			m_Instance = new qryValidateUserDefinedFunctionNameService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="qryValidateUserDefinedFunctionNameService">qryValidateUserDefinedFunctionNameService</see> class.
		/// </summary>
		public static qryValidateUserDefinedFunctionNameService Instance
		{
			get
			{
				// Every caller gets this one object, including its connection and any transaction
				// on it.
				return m_Instance;
			}
		}
		#endregion
	}
}
