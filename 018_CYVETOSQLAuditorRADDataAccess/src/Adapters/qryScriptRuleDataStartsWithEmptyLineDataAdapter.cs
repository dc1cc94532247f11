/*
 * Adds a shared viewschemaRules-style adapter for qryScriptRuleDataStartsWithEmptyLine rows. The
 * static constructor builds one instance with the parameterless constructor before the type is
 * first used, and Instance returns it. The other constructor binds a new instance to a given
 * connection.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qryScriptRuleDataStartsWithEmptyLineDataAdapter : qryScriptRuleDataStartsWithEmptyLineDataAdapterBase
	{
		private static qryScriptRuleDataStartsWithEmptyLineDataAdapter m_Instance;
	
		public qryScriptRuleDataStartsWithEmptyLineDataAdapter(DatabaseConnection dbconnection) : base (dbconnection)
		{
		}
		
		public qryScriptRuleDataStartsWithEmptyLineDataAdapter() 
		{
		}
		
		static qryScriptRuleDataStartsWithEmptyLineDataAdapter()
		{
			m_Instance = new qryScriptRuleDataStartsWithEmptyLineDataAdapter();
		}

		public static qryScriptRuleDataStartsWithEmptyLineDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
