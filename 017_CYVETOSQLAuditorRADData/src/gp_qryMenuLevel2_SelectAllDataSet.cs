/*
 * Has the same nine columns as the level-1 menu data set, under the table name
 * gp_qryMenuLevel2_SelectAll, with no primary key.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_qryMenuLevel2_SelectAllDataSet : RadDataSet
	{
		public gp_qryMenuLevel2_SelectAllDataSet() : base(new RadDataTable("gp_qryMenuLevel2_SelectAll", "MenuID:Int32,MenuName:String,Category:String,ParentMenuID:Int32,Level:Int32,URL:String,Description:String,ImageListIndex:Int32,LastSelected:Boolean")) { }
	}
}
