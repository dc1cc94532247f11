/*
 * Holds one seven-column table: an Int32 ID, String Name, Owner and SQLScript, a DateTime
 * CreateDate, and Boolean Encrypted and StartUp flags.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaStoredProcedures_SelectAllDataSet : RadDataSet
	{
		public gp_schemaStoredProcedures_SelectAllDataSet() : base(new RadDataTable("gp_schemaStoredProcedures_SelectAll", "ID:Int32,Name:String,Owner:String,CreateDate:DateTime,Encrypted:Boolean,StartUp:Boolean,SQLScript:String")) { }
	}
}
