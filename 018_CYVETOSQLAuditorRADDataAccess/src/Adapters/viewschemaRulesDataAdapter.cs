/*
 * Adds one shared viewschemaRules adapter. The static constructor builds it once with the
 * parameterless constructor, and Instance returns it. Callers needing a specific connection use
 * the other constructor instead.
 */
using RAD.AppFramework.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class viewschemaRulesDataAdapter : viewschemaRulesDataAdapterBase
	{
		private static viewschemaRulesDataAdapter m_Instance;
	
		public viewschemaRulesDataAdapter(DatabaseConnection dbconnection) : base (dbconnection)
		{
		}
		
		public viewschemaRulesDataAdapter() 
		{
		}
		
		static viewschemaRulesDataAdapter()
		{
			m_Instance = new viewschemaRulesDataAdapter();
		}

		public static viewschemaRulesDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
