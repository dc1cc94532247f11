/*
 * Wraps one RadDataTable, viewschemaConstraints, of table and constraint names, constraint Text,
 * and Checked and Exclude Booleans.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaConstraintsDataSet : RadDataSet
	{
		public viewschemaConstraintsDataSet() : base(new RadDataTable("viewschemaConstraints", "TableName:String,TableOwner:String,ConstraintName:String,Text:String,Checked:Boolean,Exclude:Boolean")) { }
	}
}
