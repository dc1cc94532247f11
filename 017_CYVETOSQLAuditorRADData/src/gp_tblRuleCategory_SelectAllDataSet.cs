/*
 * One-table result set named gp_tblRuleCategory_SelectAll, pairing an Int32 CategoryID with its
 * CategoryName text.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblRuleCategory_SelectAllDataSet : RadDataSet
	{
		public gp_tblRuleCategory_SelectAllDataSet() : base(new RadDataTable("gp_tblRuleCategory_SelectAll", "CategoryID:Int32,CategoryName:String")) { }
	}
}
