using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	////<regionDescription>Contains methods that represent unique business service operations. It contains a singleton instance of itself that can be accessed by the static property Instance. Business service operations are defined here by calling methods of its super class.</regionDescription>
	public partial class qryValidateDefaultNameService : qryValidateDefaultNameServiceBase
	{
		private static qryValidateDefaultNameService m_Instance;

		/// <summary>
		/// Opens its own connection. The shared Instance is created through this constructor.
		/// </summary>
		public qryValidateDefaultNameService() : base()
		{
		}

		/// <summary>
		/// Runs on the given connection so it can join an existing transaction.
		/// </summary>
		public qryValidateDefaultNameService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}

		////<regionDescription>Singleton instance, accessed by the Instance property.</regionDescription>
		static qryValidateDefaultNameService()
		{   
			// Built once, on first use of the type. Instance callers all share this object and one
			// connection.
			m_Instance = new qryValidateDefaultNameService();
		}

		////<regionDescription>Static Instance accessor.</regionDescription>
		public static qryValidateDefaultNameService Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}
