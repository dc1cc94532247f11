/*
 * Adds nothing to gp_qryScriptRuleObjectNameHasSpace_SelectAllDataReaderBase, so it behaves
 * exactly as that base reader.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
	using System.Data.OleDb;
	using System.Data.SqlClient;
	using global::RAD.AppFramework.Data;
	using global::RAD.AppFramework.QueryObjects;
	using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
		
	
	
	public class gp_qryScriptRuleObjectNameHasSpace_SelectAllDataReader : gp_qryScriptRuleObjectNameHasSpace_SelectAllDataReaderBase
	{
	}
}
