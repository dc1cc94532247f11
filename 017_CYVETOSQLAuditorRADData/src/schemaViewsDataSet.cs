/*
 * Wraps one RadDataTable, schemaViews, whose Verified Boolean and ViewProblem String follow the
 * SQLScript column.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaViewsDataSet : RadDataSet
	{
		public schemaViewsDataSet() : base(new RadDataTable("schemaViews", "Owner:String,Name:String,CreateDate:DateTime,SQLScript:String,Verified:Boolean,ViewProblem:String")) { }
	}
}
