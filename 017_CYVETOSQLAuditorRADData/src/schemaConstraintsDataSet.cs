/*
 * One-table result set schemaConstraints, with table, owner, constraint name and Text strings plus
 * Checked and Exclude Booleans.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaConstraintsDataSet : RadDataSet
	{
		public schemaConstraintsDataSet() : base(new RadDataTable("schemaConstraints", "TableName:String,TableOwner:String,ConstraintName:String,Text:String,Checked:Boolean,Exclude:Boolean")) { }
	}
}
