/*
 * Holds one table of two columns: an Int32 KeywordSourceID and a String KeywordSourceDesc.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblReservedWordSource_SelectAllDataSet : RadDataSet
	{
		public gp_tblReservedWordSource_SelectAllDataSet() : base(new RadDataTable("gp_tblReservedWordSource_SelectAll", "KeywordSourceID:Int32,KeywordSourceDesc:String")) { }
	}
}
