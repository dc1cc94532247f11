/*
 * Same two columns as tblRuleCategory, but with no third constructor argument naming CategoryID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblRuleCategoryDataSet : RadDataSet
	{
		public viewtblRuleCategoryDataSet() : base(new RadDataTable("viewtblRuleCategory", "CategoryID:Int32,CategoryName:String")) { }
	}
}
