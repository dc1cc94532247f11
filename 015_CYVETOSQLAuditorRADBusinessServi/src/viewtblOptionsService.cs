using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The viewtblOptionsService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class viewtblOptionsService : viewtblOptionsServiceBase
	{
		private static viewtblOptionsService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public viewtblOptionsService() : base()
		{
		}
		/// <summary>
		/// Uses the given connection and its transaction.
		/// </summary>
		public viewtblOptionsService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static viewtblOptionsService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once per application domain, so Instance always returns the same object.
		/// </summary>
		static viewtblOptionsService()
		{
			m_Instance = new viewtblOptionsService();       
		}
		#endregion		
	}
}
