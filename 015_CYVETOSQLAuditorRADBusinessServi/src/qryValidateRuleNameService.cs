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
	public partial class qryValidateRuleNameService : qryValidateRuleNameServiceBase
	{
		private static qryValidateRuleNameService m_Instance;
		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="qryValidateRuleNameService">qryValidateRuleNameService</see> class.
		/// </summary>
		public qryValidateRuleNameService() : base()
		{
		}

		/// <summary>
		/// Initializes an instance of the <see cref="qryValidateRuleNameService">qryValidateRuleNameService</see> class with a specified connection.
		/// </summary>
		/// <param name="connection">A database connection.</param>
		public qryValidateRuleNameService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Runs once, before the first use of the type, so Instance is never null when read; the
		/// shared instance opens its own connection through the default constructor.
		/// </summary>
		static qryValidateRuleNameService()
		{
			m_Instance = new qryValidateRuleNameService();
		}
		#endregion

		#region Instance Property

		/// <summary>
		/// Gets the shared instance of the <see cref="qryValidateRuleNameService">qryValidateRuleNameService</see> class.
		/// </summary>
		public static qryValidateRuleNameService Instance
		{
			get
			{
				// Every caller gets the same object and therefore the same connection and adapter.
				return m_Instance;
			}
		}
		#endregion
	}
}
