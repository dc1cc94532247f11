/*
 * Wraps one RadDataTable, viewtblReservedWords: a String KeywordID and an Int32 KeywordSourceID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblReservedWordsDataSet : RadDataSet
	{
		public viewtblReservedWordsDataSet() : base(new RadDataTable("viewtblReservedWords", "KeywordID:String,KeywordSourceID:Int32")) { }
	}
}
