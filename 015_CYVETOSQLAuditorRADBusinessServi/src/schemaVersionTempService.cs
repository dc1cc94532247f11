using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	////<regionDescription>Contains methods that represent unique business service operations. It contains a singleton instance of itself that can be accessed by the static property Instance. Business service operations are defined here by calling methods of its super class.</regionDescription>
	public partial class schemaVersionTempService : schemaVersionTempServiceBase
	{
		private static schemaVersionTempService m_Instance;

		/// <summary>
		/// Creates a new connection. The shared Instance comes from this constructor.
		/// </summary>
		public schemaVersionTempService() : base()
		{
		}

		/// <summary>
		/// Shares the given connection so calls join its transaction.
		/// </summary>
		public schemaVersionTempService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}

		////<regionDescription>Singleton instance, accessed by the Instance property.</regionDescription>
		static schemaVersionTempService()
		{   
			// Created once per type. All Instance users share it and its connection.
			m_Instance = new schemaVersionTempService();
		}

		////<regionDescription>Static Instance accessor.</regionDescription>
		public static schemaVersionTempService Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}
