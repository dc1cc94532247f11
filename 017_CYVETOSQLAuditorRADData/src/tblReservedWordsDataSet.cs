/*
 * Wraps one RadDataTable, tblReservedWords: String KeywordID and Int32 KeywordSourceID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblReservedWordsDataSet : RadDataSet
	{
		public tblReservedWordsDataSet() : base(new RadDataTable("tblReservedWords", "KeywordID:String,KeywordSourceID:Int32")) { }
	}
}
