/*
 * Wraps one RadDataTable, viewschemaDefaults; same columns as viewschemaRulesDataSet, only the
 * table name differs.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaDefaultsDataSet : RadDataSet
	{
		public viewschemaDefaultsDataSet() : base(new RadDataTable("viewschemaDefaults", "Name:String,Owner:String,CreateDate:DateTime,Text:String,SQLScript:String")) { }
	}
}
