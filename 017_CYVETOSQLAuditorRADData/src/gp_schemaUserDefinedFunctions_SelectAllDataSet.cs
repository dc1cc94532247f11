/*
 * Holds one nine-column table: an Int32 ID, a DateTime CreateDate, three Boolean flags, and String
 * Name, Owner, Type and SQLScript.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaUserDefinedFunctions_SelectAllDataSet : RadDataSet
	{
		public gp_schemaUserDefinedFunctions_SelectAllDataSet() : base(new RadDataTable("gp_schemaUserDefinedFunctions_SelectAll", "ID:Int32,Name:String,Owner:String,CreateDate:DateTime,Encrypted:Boolean,IsDeterministic:Boolean,IsSchemaBound:Boolean,Type:String,SQLScript:String")) { }
	}
}
