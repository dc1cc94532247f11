using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The qrySchemaRelationColumnListReferencedService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class qrySchemaRelationColumnListReferencedService : qrySchemaRelationColumnListReferencedServiceBase
	{
		private static qrySchemaRelationColumnListReferencedService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public qrySchemaRelationColumnListReferencedService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection so that the query runs inside the caller's transaction.
		/// </summary>
		public qrySchemaRelationColumnListReferencedService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static qrySchemaRelationColumnListReferencedService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once before Instance is first read, so every caller gets the same object and its
		/// connection.
		/// </summary>
		static qrySchemaRelationColumnListReferencedService()
		{
			m_Instance = new qrySchemaRelationColumnListReferencedService();       
		}
		#endregion		
	}
}
