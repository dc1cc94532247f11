/*
 * One-table result set schemaRules, with the same Name, Owner, CreateDate, Text and SQLScript spec
 * as schemaDefaults.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaRulesDataSet : RadDataSet
	{
		public schemaRulesDataSet() : base(new RadDataTable("schemaRules", "Name:String,Owner:String,CreateDate:DateTime,Text:String,SQLScript:String")) { }
	}
}
