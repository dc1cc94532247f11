using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The gp_schemaExtendedProperties_SelectAllService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class gp_schemaExtendedProperties_SelectAllService : gp_schemaExtendedProperties_SelectAllServiceBase
	{
		private static gp_schemaExtendedProperties_SelectAllService m_Instance;
		#region Constructors
		/// <summary>
		/// Uses the base constructor, which opens a private connection.
		/// </summary>
		public gp_schemaExtendedProperties_SelectAllService() : base()
		{
		}
		/// <summary>
		/// Shares the given connection and its transaction.
		/// </summary>
		public gp_schemaExtendedProperties_SelectAllService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static gp_schemaExtendedProperties_SelectAllService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// The static constructor runs once, before Instance is first read, so every caller gets
		/// the same object and its single connection.
		/// </summary>
		static gp_schemaExtendedProperties_SelectAllService()
		{
			m_Instance = new gp_schemaExtendedProperties_SelectAllService();       
		}
		#endregion		
	}
}
