/*
 * Wraps one RadDataTable, tblOptions, of two String columns: OptionID, OptionValue.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblOptionsDataSet : RadDataSet
	{
		public tblOptionsDataSet() : base(new RadDataTable("tblOptions", "OptionID:String,OptionValue:String")) { }
	}
}
