using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The qrySchemaIndexColumnListService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class qrySchemaIndexColumnListService : qrySchemaIndexColumnListServiceBase
	{
		private static qrySchemaIndexColumnListService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public qrySchemaIndexColumnListService() : base()
		{
		}
		/// <summary>
		/// Uses the given connection and its transaction.
		/// </summary>
		public qrySchemaIndexColumnListService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static qrySchemaIndexColumnListService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once before first access, so Instance returns the same object on every read.
		/// </summary>
		static qrySchemaIndexColumnListService()
		{
			m_Instance = new qrySchemaIndexColumnListService();       
		}
		#endregion		
	}
}
