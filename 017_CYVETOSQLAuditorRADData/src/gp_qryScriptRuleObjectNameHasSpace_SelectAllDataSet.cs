/*
 * Holds one table of three String columns, ObjectType, Name and Summary, named
 * gp_qryScriptRuleObjectNameHasSpace_SelectAll.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_qryScriptRuleObjectNameHasSpace_SelectAllDataSet : RadDataSet
	{
		public gp_qryScriptRuleObjectNameHasSpace_SelectAllDataSet() : base(new RadDataTable("gp_qryScriptRuleObjectNameHasSpace_SelectAll", "ObjectType:String,Name:String,Summary:String")) { }
	}
}
