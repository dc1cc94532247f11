using RAD.AppFramework;
using RAD.AppFramework.QueryObjects;
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;
using DataAccess = CYVETO.SQLAuditor.RAD.DataAccess;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	/// <summary>
	/// Business service class for the gp_tblRuleSQL_SelectAll table.
	/// </summary>
	public partial class gp_tblRuleSQL_SelectAllService : Base.gp_tblRuleSQL_SelectAllServiceBase
	{
		private static gp_tblRuleSQL_SelectAllService m_Instance;
		
		/// <summary>
		/// Relies on the base to create the connection.
		/// </summary>
		public gp_tblRuleSQL_SelectAllService()
		{
		}

		/// <summary>
		/// Use this to share a caller's connection and transaction.
		/// </summary>
		public gp_tblRuleSQL_SelectAllService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Built once, on first use of the type; Instance always returns this object and its one
		/// connection.
		/// </summary>
		static gp_tblRuleSQL_SelectAllService()
		{
			m_Instance = new gp_tblRuleSQL_SelectAllService(); // Create the static Instance of the BusinessService for the gp_tblRuleSQL_SelectAll table.
		}
		
		///<summary>
		/// Static Instance property for the gp_tblRuleSQL_SelectAllService, for ease of use.
		///</summary>
		public static gp_tblRuleSQL_SelectAllService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
