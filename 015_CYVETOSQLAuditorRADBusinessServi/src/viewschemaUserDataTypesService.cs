using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The viewschemaUserDataTypesService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class viewschemaUserDataTypesService : viewschemaUserDataTypesServiceBase
	{
		private static viewschemaUserDataTypesService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public viewschemaUserDataTypesService() : base()
		{
		}
		/// <summary>
		/// Uses the caller's connection and transaction.
		/// </summary>
		public viewschemaUserDataTypesService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static viewschemaUserDataTypesService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Builds the single shared object before Instance is first read, so Instance is set on
		/// every read.
		/// </summary>
		static viewschemaUserDataTypesService()
		{
			m_Instance = new viewschemaUserDataTypesService();       
		}
		#endregion		
	}
}
