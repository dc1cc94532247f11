/*
 * One-table result set schemaStoredProcedures, with an Int32 ID, Name, Owner, CreateDate,
 * Encrypted and StartUp flags, and SQLScript.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaStoredProceduresDataSet : RadDataSet
	{
		public schemaStoredProceduresDataSet() : base(new RadDataTable("schemaStoredProcedures", "ID:Int32,Name:String,Owner:String,CreateDate:DateTime,Encrypted:Boolean,StartUp:Boolean,SQLScript:String")) { }
	}
}
