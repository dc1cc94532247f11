/*
 * One-table result set qryScriptRuleDbCollationVsServerCollation, placing each server name and
 * collation beside a database name and collation.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryScriptRuleDbCollationVsServerCollationDataSet : RadDataSet
	{
		public qryScriptRuleDbCollationVsServerCollationDataSet() : base(new RadDataTable("qryScriptRuleDbCollationVsServerCollation", "ServerName:String,ServerCollation:String,DatabaseName:String,DatabaseCollation:String")) { }
	}
}
