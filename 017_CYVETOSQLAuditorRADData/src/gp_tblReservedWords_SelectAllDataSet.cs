/*
 * Untyped one-table result set named gp_tblReservedWords_SelectAll, holding KeywordID text and an
 * Int32 KeywordSourceID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblReservedWords_SelectAllDataSet : RadDataSet
	{
		public gp_tblReservedWords_SelectAllDataSet() : base(new RadDataTable("gp_tblReservedWords_SelectAll", "KeywordID:String,KeywordSourceID:Int32")) { }
	}
}
