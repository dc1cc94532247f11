/*
 * Wraps one RadDataTable, tblReservedWordSource: Int32 KeywordSourceID and String
 * KeywordSourceDesc.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblReservedWordSourceDataSet : RadDataSet
	{
		public tblReservedWordSourceDataSet() : base(new RadDataTable("tblReservedWordSource", "KeywordSourceID:Int32,KeywordSourceDesc:String")) { }
	}
}
