/*
 * Wraps one RadDataTable, viewschemaStoredProcedures; Encrypted and StartUp are Boolean columns
 * beside the Int32 ID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaStoredProceduresDataSet : RadDataSet
	{
		public viewschemaStoredProceduresDataSet() : base(new RadDataTable("viewschemaStoredProcedures", "ID:Int32,Name:String,Owner:String,CreateDate:DateTime,Encrypted:Boolean,StartUp:Boolean,SQLScript:String")) { }
	}
}
