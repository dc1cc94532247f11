/*
 * Concrete adapter for qryScriptRuleDatatypeDatetimeToSmalldatetime with one shared instance,
 * built by the parameterless constructor at type initialization. Every caller of Instance shares
 * its identity command, its RowUpdated handler and its cached write commands. The
 * DatabaseConnection constructor gives a separately bound adapter.
 */
using System.Data.SqlClient;
using System.Data.OleDb;

using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;

using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;


namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapter : qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapterBase
	{
		// Create an instance of the DataAdapter
		private static qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapter m_Instance = new qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapter();
		
		public qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapter(DatabaseConnection dbconnection) : base (dbconnection) {}
		public qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapter() : base() {}

		public static qryScriptRuleDatatypeDatetimeToSmalldatetimeDataAdapter Instance
		{
			get
			{
				return m_Instance;
			}
		}
	}
}
