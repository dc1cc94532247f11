/*
 * Holds one six-column table of String names and text plus two Boolean flags, Checked and Exclude.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaConstraints_SelectAllDataSet : RadDataSet
	{
		public gp_schemaConstraints_SelectAllDataSet() : base(new RadDataTable("gp_schemaConstraints_SelectAll", "TableName:String,TableOwner:String,ConstraintName:String,Text:String,Checked:Boolean,Exclude:Boolean")) { }
	}
}
