/*
 * One-table result set qryValidateRuleName, pairing each Name with a Summary string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateRuleNameDataSet : RadDataSet
	{
		public qryValidateRuleNameDataSet() : base(new RadDataTable("qryValidateRuleName", "Name:String,Summary:String")) { }
	}
}
