/*
 * Concrete adapter for qryScriptRuleRowguidColumnHasIndex that exposes one shared instance through
 * Instance, built with the parameterless constructor when the type initializes. Callers of
 * Instance share its cached commands; the DatabaseConnection constructor yields an adapter bound
 * to one connection.
 */
using System.Data.SqlClient;
using System.Data.OleDb;

using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qryScriptRuleRowguidColumnHasIndexDataAdapter : qryScriptRuleRowguidColumnHasIndexDataAdapterBase
	{
		// Create an instance of the DataAdapter
		private static qryScriptRuleRowguidColumnHasIndexDataAdapter m_Instance = new qryScriptRuleRowguidColumnHasIndexDataAdapter();
		
		public qryScriptRuleRowguidColumnHasIndexDataAdapter(DatabaseConnection dbconnection) : base (dbconnection) {}
		public qryScriptRuleRowguidColumnHasIndexDataAdapter() : base() {}

		public static qryScriptRuleRowguidColumnHasIndexDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
