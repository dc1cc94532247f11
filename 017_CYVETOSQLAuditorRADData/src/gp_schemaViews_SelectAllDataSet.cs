/*
 * Holds one six-column table in which the Verified flag is Boolean and the ViewProblem text is a
 * String.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaViews_SelectAllDataSet : RadDataSet
	{
		public gp_schemaViews_SelectAllDataSet() : base(new RadDataTable("gp_schemaViews_SelectAll", "Owner:String,Name:String,CreateDate:DateTime,SQLScript:String,Verified:Boolean,ViewProblem:String")) { }
	}
}
