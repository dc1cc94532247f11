using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	////<regionDescription>Contains methods that represent unique business service operations. It contains a singleton instance of itself that can be accessed by the static property Instance. Business service operations are defined here by calling methods of its super class.</regionDescription>
	public partial class viewtblRuleService : viewtblRuleServiceBase
	{
		private static viewtblRuleService m_Instance;

		/// <summary>
		/// Gets its own new connection. The shared Instance uses this constructor.
		/// </summary>
		public viewtblRuleService() : base()
		{
		}

		/// <summary>
		/// Runs on the caller's connection and shares its transaction.
		/// </summary>
		public viewtblRuleService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}

		////<regionDescription>Singleton instance, accessed by the Instance property.</regionDescription>
		static viewtblRuleService()
		{   
			// Built once per type. Every Instance caller shares this object and its one
			// connection.
			m_Instance = new viewtblRuleService();
		}

		////<regionDescription>Static Instance accessor.</regionDescription>
		public static viewtblRuleService Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}
