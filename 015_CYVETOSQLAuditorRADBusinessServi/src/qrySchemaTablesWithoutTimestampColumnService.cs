using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The qrySchemaTablesWithoutTimestampColumnService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class qrySchemaTablesWithoutTimestampColumnService : qrySchemaTablesWithoutTimestampColumnServiceBase
	{
		private static qrySchemaTablesWithoutTimestampColumnService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public qrySchemaTablesWithoutTimestampColumnService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection so that the query runs inside the caller's transaction.
		/// </summary>
		public qrySchemaTablesWithoutTimestampColumnService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static qrySchemaTablesWithoutTimestampColumnService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once per application domain, so all callers of Instance share one object and its
		/// connection.
		/// </summary>
		static qrySchemaTablesWithoutTimestampColumnService()
		{
			m_Instance = new qrySchemaTablesWithoutTimestampColumnService();       
		}
		#endregion		
	}
}
