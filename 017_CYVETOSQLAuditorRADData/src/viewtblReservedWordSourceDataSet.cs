/*
 * Wraps one RadDataTable, viewtblReservedWordSource: an Int32 KeywordSourceID and a String
 * KeywordSourceDesc.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblReservedWordSourceDataSet : RadDataSet
	{
		public viewtblReservedWordSourceDataSet() : base(new RadDataTable("viewtblReservedWordSource", "KeywordSourceID:Int32,KeywordSourceDesc:String")) { }
	}
}
