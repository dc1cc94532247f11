using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	////<regionDescription>Contains methods that represent unique business service operations. It contains a singleton instance of itself that can be accessed by the static property Instance. Business service operations are defined here by calling methods of its super class.</regionDescription>
	public partial class qryValidateConstraintNameService : qryValidateConstraintNameServiceBase
	{
		private static qryValidateConstraintNameService m_Instance;

		/// <summary>
		/// Builds a service with its own new connection. The shared Instance is created this way.
		/// </summary>
		public qryValidateConstraintNameService() : base()
		{
		}

		/// <summary>
		/// Builds a service on a caller's connection, so its work can run with that caller's other
		/// services.
		/// </summary>
		public qryValidateConstraintNameService(global::RAD.AppFramework.Data.DatabaseConnection connection) : base(connection)
		{
		}

		////<regionDescription>Singleton instance, accessed by the Instance property.</regionDescription>
		static qryValidateConstraintNameService()
		{   
			// Runs once per type, before first use. Every caller of Instance shares this object
			// and the connection it opened.
			m_Instance = new qryValidateConstraintNameService();
		}

		////<regionDescription>Static Instance accessor.</regionDescription>
		public static qryValidateConstraintNameService Instance
		{
			get
			{
				return m_Instance;
			}
		}

	}
}
