/*
 * Wraps one RadDataTable, viewtblOptions, of two String columns: OptionID and OptionValue.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblOptionsDataSet : RadDataSet
	{
		public viewtblOptionsDataSet() : base(new RadDataTable("viewtblOptions", "OptionID:String,OptionValue:String")) { }
	}
}
