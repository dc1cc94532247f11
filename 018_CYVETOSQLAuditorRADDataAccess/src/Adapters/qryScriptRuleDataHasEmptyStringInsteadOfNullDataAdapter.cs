/*
 * Adds one shared instance to the qryScriptRuleDataHasEmptyStringInsteadOfNull adapter. The static
 * constructor creates it once through the parameterless constructor, and Instance returns it to
 * every caller. A caller that needs a specific connection builds its own adapter with the other
 * constructor.
 */
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapter : qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapterBase
	{
		//Private module variables and properties
		private static qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapter m_Instance;
		//Constructors
		public qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapter(DatabaseConnection dbconnection)
			: base(dbconnection)
		{
		}

		public qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapter()
		{
		}

		static qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapter()
		{
			// Created without a DatabaseConnection, so this shared object gets none from its
			// construction.
			m_Instance = new qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapter();
			
		}
		public static qryScriptRuleDataHasEmptyStringInsteadOfNullDataAdapter Instance
		{
			get {return m_Instance;}
		}
	}
}
