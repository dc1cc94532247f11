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
	/// Business service class for the qryScriptRuleTableMissingStandardColumns table.
	/// </summary>
	public partial class qryScriptRuleTableMissingStandardColumnsService : Base.qryScriptRuleTableMissingStandardColumnsServiceBase
	{
		private static qryScriptRuleTableMissingStandardColumnsService m_Instance;
		
		/// <summary>
		/// Uses the base's default connection from the common factory.
		/// </summary>
		public qryScriptRuleTableMissingStandardColumnsService()
		{
		}

		/// <summary>
		/// Passes the caller's connection down so this service joins its transaction.
		/// </summary>
		public qryScriptRuleTableMissingStandardColumnsService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Built once, on first use of the type; all callers of Instance share one service and its
		/// connection, so concurrent callers use the same connection.
		/// </summary>
		static qryScriptRuleTableMissingStandardColumnsService()
		{
			m_Instance = new qryScriptRuleTableMissingStandardColumnsService(); // Create the static Instance of the BusinessService for the qryScriptRuleTableMissingStandardColumns table.
		}
		
		///<summary>
		/// Static Instance property for the qryScriptRuleTableMissingStandardColumnsService, for ease of use.
		///</summary>
		public static qryScriptRuleTableMissingStandardColumnsService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
