using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The schemaUserDefinedFunctionsService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class schemaUserDefinedFunctionsService : schemaUserDefinedFunctionsServiceBase
	{
		private static schemaUserDefinedFunctionsService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public schemaUserDefinedFunctionsService() : base()
		{
		}
		/// <summary>
		/// Shares the given connection so that this work can join the caller's transaction.
		/// </summary>
		public schemaUserDefinedFunctionsService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static schemaUserDefinedFunctionsService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Runs once before first use, so every read of Instance returns the same object and its
		/// connection.
		/// </summary>
		static schemaUserDefinedFunctionsService()
		{
			m_Instance = new schemaUserDefinedFunctionsService();       
		}
		#endregion		
	}
}
