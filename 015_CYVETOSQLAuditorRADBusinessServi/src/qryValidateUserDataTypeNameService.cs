using CYVETO.SQLAuditor.RAD.BusinessService.Base;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class qryValidateUserDataTypeNameService : qryValidateUserDataTypeNameServiceBase
	{
		private static qryValidateUserDataTypeNameService m_Instance;
		/// <summary>
		/// The static constructor runs once, on first use of the type. It creates the shared
		/// instance on its own new connection.
		/// </summary>
		static qryValidateUserDataTypeNameService()
		{
			// The instance uses the default constructor, so it never joins a caller's transaction.
			// Construct a service with a connection when a transaction must be shared.
			m_Instance = new qryValidateUserDataTypeNameService();
		}

		/// <summary>
		/// Constructor
		/// </summary>
		public qryValidateUserDataTypeNameService() : base() {}

		/// <summary>
		/// Overloaded Constructor
		/// </summary>
		/// <param name="connection"><see cref="RAD.AppFramework.Data.DatabaseConnection"/> for the datasource</param>
		public qryValidateUserDataTypeNameService(DatabaseConnection connection) : base(connection) {}

		///<summary>
		/// A singleton implementation of the qryValidateUserDataTypeNameService class.
		///</summary>
		public static qryValidateUserDataTypeNameService Instance	{
			// All callers share this one object and its connection.
			get	{ return m_Instance; }
		}
	}
}
