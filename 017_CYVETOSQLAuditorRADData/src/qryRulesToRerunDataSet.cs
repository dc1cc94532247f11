/*
 * One-table result set qryRulesToRerun, holding only a RuleID string per row.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryRulesToRerunDataSet : RadDataSet
	{
		public qryRulesToRerunDataSet() : base(new RadDataTable("qryRulesToRerun", "RuleID:String")) { }
	}
}
