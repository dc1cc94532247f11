/*
 * Holds one table of two String columns, OptionID and OptionValue, with no key.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblOptions_SelectAllDataSet : RadDataSet
	{
		public gp_tblOptions_SelectAllDataSet() : base(new RadDataTable("gp_tblOptions_SelectAll", "OptionID:String,OptionValue:String")) { }
	}
}
