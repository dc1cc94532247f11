using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The qrySchemaIndexesUniqueColumnsService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class qrySchemaIndexesUniqueColumnsService : qrySchemaIndexesUniqueColumnsServiceBase
	{
		private static qrySchemaIndexesUniqueColumnsService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public qrySchemaIndexesUniqueColumnsService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection so that the query can run in the caller's transaction.
		/// </summary>
		public qrySchemaIndexesUniqueColumnsService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static qrySchemaIndexesUniqueColumnsService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once, so all callers share one object whose connection the base constructor opened.
		/// </summary>
		static qrySchemaIndexesUniqueColumnsService()
		{
			m_Instance = new qrySchemaIndexesUniqueColumnsService();       
		}
		#endregion		
	}
}
