/*
 * Adds one shared instance to the qryScriptRuleObjectNameIsReservedWord adapter. The static
 * constructor builds it once with the parameterless constructor, and Instance gives every caller
 * that same object. Callers that need a given connection construct their own adapter with the
 * other constructor.
 */
using System.Data.OleDb;
using System.Data.SqlClient;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;
using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	public class qryScriptRuleObjectNameIsReservedWordDataAdapter : qryScriptRuleObjectNameIsReservedWordDataAdapterBase
	{
		//Private module variables and properties
		private static qryScriptRuleObjectNameIsReservedWordDataAdapter m_Instance;
		//Constructors
		public qryScriptRuleObjectNameIsReservedWordDataAdapter(DatabaseConnection dbconnection)
			: base(dbconnection)
		{
		}

		public qryScriptRuleObjectNameIsReservedWordDataAdapter()
		{
		}

		static qryScriptRuleObjectNameIsReservedWordDataAdapter()
		{
			// Created with no DatabaseConnection passed in.
			m_Instance = new qryScriptRuleObjectNameIsReservedWordDataAdapter();
			
		}
		public static qryScriptRuleObjectNameIsReservedWordDataAdapter Instance
		{
			get {return m_Instance;}
		}
	}
}
