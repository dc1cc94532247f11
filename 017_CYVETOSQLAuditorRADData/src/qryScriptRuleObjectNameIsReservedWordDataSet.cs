/*
 * One-table result set qryScriptRuleObjectNameIsReservedWord, pairing an ObjectType string with
 * the object Name.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryScriptRuleObjectNameIsReservedWordDataSet : RadDataSet
	{
		public qryScriptRuleObjectNameIsReservedWordDataSet() : base(new RadDataTable("qryScriptRuleObjectNameIsReservedWord", "ObjectType:String,Name:String")) { }
	}
}
