using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	////<regionDescription>Contains methods that represent unique business service operations. It contains a singleton instance of itself that can be accessed by the static property Instance. Business service operations are defined here by calling methods of its super class.</regionDescription>
	public partial class gp_tblOptionStandardDescriptions_SelectAllService : gp_tblOptionStandardDescriptions_SelectAllServiceBase
	{
		private static gp_tblOptionStandardDescriptions_SelectAllService m_Instance;

		/// <summary>
		/// Opens its own connection. This is the constructor used to build the shared Instance.
		/// </summary>
		public gp_tblOptionStandardDescriptions_SelectAllService() : base()
		{
		}

		/// <summary>
		/// Use this form when the work must run on an existing connection and within its
		/// transaction.
		/// </summary>
		public gp_tblOptionStandardDescriptions_SelectAllService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}

		////<regionDescription>Singleton instance, accessed by the Instance property.</regionDescription>
		static gp_tblOptionStandardDescriptions_SelectAllService()
		{   
			// Runs once, when the type is first used. All Instance callers share this object and
			// the connection it opened.
			m_Instance = new gp_tblOptionStandardDescriptions_SelectAllService();
		}

		////<regionDescription>Static Instance accessor.</regionDescription>
		public static gp_tblOptionStandardDescriptions_SelectAllService Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}
