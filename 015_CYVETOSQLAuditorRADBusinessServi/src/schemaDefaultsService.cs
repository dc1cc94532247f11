using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	////<regionDescription>Contains methods that represent unique business service operations. It contains a singleton instance of itself that can be accessed by the static property Instance. Business service operations are defined here by calling methods of its super class.</regionDescription>
	public partial class schemaDefaultsService : schemaDefaultsServiceBase
	{
		private static schemaDefaultsService m_Instance;

		/// <summary>
		/// Gets its own new connection. The shared Instance is built this way.
		/// </summary>
		public schemaDefaultsService() : base()
		{
		}

		/// <summary>
		/// Runs on the caller's connection, so work can share that caller's transaction.
		/// </summary>
		public schemaDefaultsService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}

		////<regionDescription>Singleton instance, accessed by the Instance property.</regionDescription>
		static schemaDefaultsService()
		{   
			// Runs once per type. Every Instance caller shares this object and its connection.
			m_Instance = new schemaDefaultsService();
		}

		////<regionDescription>Static Instance accessor.</regionDescription>
		public static schemaDefaultsService Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}
