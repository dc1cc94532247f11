/*
 * Wraps one RadDataTable, viewschemaRules: Name, Owner, CreateDate, Text and SQLScript columns.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaRulesDataSet : RadDataSet
	{
		public viewschemaRulesDataSet() : base(new RadDataTable("viewschemaRules", "Name:String,Owner:String,CreateDate:DateTime,Text:String,SQLScript:String")) { }
	}
}
