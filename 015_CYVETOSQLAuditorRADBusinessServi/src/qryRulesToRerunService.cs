using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// The qryRulesToRerunService class is used to perform queries on the tables in the database and return the DataSet.
	/// </summary>
	public partial class qryRulesToRerunService : qryRulesToRerunServiceBase
	{
		private static qryRulesToRerunService m_Instance;
		#region Constructors
		/// <summary>
		/// The default constructor gives this service its own connection.
		/// </summary>
		public qryRulesToRerunService() : base()
		{
		}
		/// <summary>
		/// Shares the caller's connection and transaction.
		/// </summary>
		public qryRulesToRerunService(DatabaseConnection connection) : base(connection)
		{		        
		}
		#endregion
		#region GetInstance
		public static qryRulesToRerunService Instance
		{
			get { return m_Instance; }
		}
		/// <summary>
		/// Builds the single object returned by Instance, so every caller shares it and its
		/// connection.
		/// </summary>
		static qryRulesToRerunService()
		{
			m_Instance = new qryRulesToRerunService();       
		}
		#endregion		
	}
}
