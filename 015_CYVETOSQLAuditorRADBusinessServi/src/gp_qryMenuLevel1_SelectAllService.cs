using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	////<regionDescription>Contains methods that represent unique business service operations. It contains a singleton instance of itself that can be accessed by the static property Instance. Business service operations are defined here by calling methods of its super class.</regionDescription>
	public partial class gp_qryMenuLevel1_SelectAllService : gp_qryMenuLevel1_SelectAllServiceBase
	{
		private static gp_qryMenuLevel1_SelectAllService m_Instance;

		/// <summary>
		/// Gets its own new connection. The shared Instance is built through this constructor.
		/// </summary>
		public gp_qryMenuLevel1_SelectAllService() : base()
		{
		}

		/// <summary>
		/// Runs on the caller's connection, so its work joins that caller's transaction.
		/// </summary>
		public gp_qryMenuLevel1_SelectAllService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}

		////<regionDescription>Singleton instance, accessed by the Instance property.</regionDescription>
		static gp_qryMenuLevel1_SelectAllService()
		{   
			// Created once, the first time the type is used. All Instance callers share it and its
			// one connection.
			m_Instance = new gp_qryMenuLevel1_SelectAllService();
		}

		////<regionDescription>Static Instance accessor.</regionDescription>
		public static gp_qryMenuLevel1_SelectAllService Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}
