using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	////<regionDescription>Contains methods that represent unique business service operations. It contains a singleton instance of itself that can be accessed by the static property Instance. Business service operations are defined here by calling methods of its super class.</regionDescription>
	public partial class qrySchemaTablesToRemoveInUnregisteredVersionService : qrySchemaTablesToRemoveInUnregisteredVersionServiceBase
	{
		private static qrySchemaTablesToRemoveInUnregisteredVersionService m_Instance;

		/// <summary>
		/// Builds the service with a new connection. The static constructor uses this to create the
		/// shared Instance.
		/// </summary>
		public qrySchemaTablesToRemoveInUnregisteredVersionService() : base()
		{
		}

		/// <summary>
		/// Use this when the work must share an existing connection and transaction.
		/// </summary>
		public qrySchemaTablesToRemoveInUnregisteredVersionService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}

		////<regionDescription>Singleton instance, accessed by the Instance property.</regionDescription>
		static qrySchemaTablesToRemoveInUnregisteredVersionService()
		{   
			// Created once when the type is first touched. All users of Instance share this object
			// and its single connection.
			m_Instance = new qrySchemaTablesToRemoveInUnregisteredVersionService();
		}

		////<regionDescription>Static Instance accessor.</regionDescription>
		public static qrySchemaTablesToRemoveInUnregisteredVersionService Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}
