/*
 * Wraps one RadDataTable, viewtblMenu, with the same Name:Type column list as tblMenuDataSet under
 * another table name.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblMenuDataSet : RadDataSet
	{
		public viewtblMenuDataSet() : base(new RadDataTable("viewtblMenu", "MenuID:Int32,MenuName:String,Category:String,ParentMenuID:Int32,Level:Int32,URL:String,Description:String,ImageListIndex:Int32,LastSelected:Boolean")) { }
	}
}
