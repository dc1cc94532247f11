/*
 * Adds one shared instance to the gp_tblRuleSQL_SelectAll adapter. The static constructor creates
 * it through the parameterless constructor, so no connection or transaction is attached. Callers
 * needing their own connection use the other constructor.
 */
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class gp_tblRuleSQL_SelectAllDataAdapter : gp_tblRuleSQL_SelectAllDataAdapterBase
	{
		//Private module variables and properties
		private static gp_tblRuleSQL_SelectAllDataAdapter m_Instance;
		//Constructors
		public gp_tblRuleSQL_SelectAllDataAdapter(DatabaseConnection dbconnection)
			: base(dbconnection)
		{
		}

		public gp_tblRuleSQL_SelectAllDataAdapter()
		{
		}

		/// <summary>
		/// Runs once, before Instance is first read, so every caller gets the same object.
		/// </summary>
		static gp_tblRuleSQL_SelectAllDataAdapter()
		{
			m_Instance = new gp_tblRuleSQL_SelectAllDataAdapter();
			
		}
		public static gp_tblRuleSQL_SelectAllDataAdapter Instance
		{
			get {return m_Instance;}
		}
	}
}
