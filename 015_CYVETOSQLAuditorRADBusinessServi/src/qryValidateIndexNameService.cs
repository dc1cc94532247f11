using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The qryValidateIndexNameService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class qryValidateIndexNameService : qryValidateIndexNameServiceBase
	{
		private static qryValidateIndexNameService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public qryValidateIndexNameService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection and transaction.
		/// </summary>
		public qryValidateIndexNameService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static qryValidateIndexNameService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Builds the one shared object that Instance returns to every caller, so all callers use
		/// one connection.
		/// </summary>
		static qryValidateIndexNameService()
		{
			m_Instance = new qryValidateIndexNameService();       
		}
		#endregion		
	}
}
