using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The tblOptionsDataTypeService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class tblOptionsDataTypeService : tblOptionsDataTypeServiceBase
	{
		private static tblOptionsDataTypeService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public tblOptionsDataTypeService() : base()
		{
		}
		/// <summary>
		/// Uses the given connection and its transaction.
		/// </summary>
		public tblOptionsDataTypeService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static tblOptionsDataTypeService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once before first use, so Instance always returns the same object and connection.
		/// </summary>
		static tblOptionsDataTypeService()
		{
			m_Instance = new tblOptionsDataTypeService();       
		}
		#endregion		
	}
}
