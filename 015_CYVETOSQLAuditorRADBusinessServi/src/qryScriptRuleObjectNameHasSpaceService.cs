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
	/// Business service class for the qryScriptRuleObjectNameHasSpace table.
	/// </summary>
	public partial class qryScriptRuleObjectNameHasSpaceService : Base.qryScriptRuleObjectNameHasSpaceServiceBase
	{
		private static qryScriptRuleObjectNameHasSpaceService m_Instance;
		
		/// <summary>
		/// Relies on the base to create the connection.
		/// </summary>
		public qryScriptRuleObjectNameHasSpaceService()
		{
		}

		/// <summary>
		/// Lets callers share a connection instead of using the single shared instance.
		/// </summary>
		public qryScriptRuleObjectNameHasSpaceService(DatabaseConnection connection) : base(connection)
		{
		}

		/// <summary>
		/// Created once, when the type is first used; Instance returns this same object every time.
		/// </summary>
		static qryScriptRuleObjectNameHasSpaceService()
		{
			m_Instance = new qryScriptRuleObjectNameHasSpaceService(); // Create the static Instance of the BusinessService for the qryScriptRuleObjectNameHasSpace table.
		}
		
		///<summary>
		/// Static Instance property for the qryScriptRuleObjectNameHasSpaceService, for ease of use.
		///</summary>
		public static qryScriptRuleObjectNameHasSpaceService Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
