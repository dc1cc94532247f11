using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	////<regionDescription>Contains methods that represent unique business service operations. It contains a singleton instance of itself that can be accessed by the static property Instance. Business service operations are defined here by calling methods of its super class.</regionDescription>
	public partial class qryMenuLevel2Service : qryMenuLevel2ServiceBase
	{
		private static qryMenuLevel2Service m_Instance;

		/// <summary>
		/// Creates the service with its own new connection. The shared Instance uses this
		/// constructor.
		/// </summary>
		public qryMenuLevel2Service() : base()
		{
		}

		/// <summary>
		/// Shares the given connection so calls can join its transaction.
		/// </summary>
		public qryMenuLevel2Service(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}

		////<regionDescription>Singleton instance, accessed by the Instance property.</regionDescription>
		static qryMenuLevel2Service()
		{   
			// Runs once per type. Every Instance caller gets this object and its connection.
			m_Instance = new qryMenuLevel2Service();
		}

		////<regionDescription>Static Instance accessor.</regionDescription>
		public static qryMenuLevel2Service Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}
