using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The qrySchemaVersion_CountOfAddedModifiedObjectsService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class qrySchemaVersion_CountOfAddedModifiedObjectsService : qrySchemaVersion_CountOfAddedModifiedObjectsServiceBase
	{
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public qrySchemaVersion_CountOfAddedModifiedObjectsService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection so that the counts reflect the caller's transaction.
		/// </summary>
		public qrySchemaVersion_CountOfAddedModifiedObjectsService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static qrySchemaVersion_CountOfAddedModifiedObjectsService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once, so all callers of Instance share one object and its connection.
		/// </summary>
		static qrySchemaVersion_CountOfAddedModifiedObjectsService()
		{
			m_Instance = new qrySchemaVersion_CountOfAddedModifiedObjectsService();       
		}
		#endregion		
	}
}
