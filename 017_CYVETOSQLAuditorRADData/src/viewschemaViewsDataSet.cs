/*
 * Wraps one RadDataTable, viewschemaViews, with the same columns as schemaViewsDataSet under
 * another name.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaViewsDataSet : RadDataSet
	{
		public viewschemaViewsDataSet() : base(new RadDataTable("viewschemaViews", "Owner:String,Name:String,CreateDate:DateTime,SQLScript:String,Verified:Boolean,ViewProblem:String")) { }
	}
}
