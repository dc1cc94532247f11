/*
 * Wraps one RadDataTable, tblMenu; ParentMenuID and Level are Int32 columns beside MenuID, and
 * LastSelected is Boolean.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblMenuDataSet : RadDataSet
	{
		public tblMenuDataSet() : base(new RadDataTable("tblMenu", "MenuID:Int32,MenuName:String,Category:String,ParentMenuID:Int32,Level:Int32,URL:String,Description:String,ImageListIndex:Int32,LastSelected:Boolean")) { }
	}
}
