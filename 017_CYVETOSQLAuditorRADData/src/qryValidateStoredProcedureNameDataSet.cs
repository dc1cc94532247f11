/*
 * One-table result set qryValidateStoredProcedureName, pairing each Name with its Summary string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateStoredProcedureNameDataSet : RadDataSet
	{
		public qryValidateStoredProcedureNameDataSet() : base(new RadDataTable("qryValidateStoredProcedureName", "Name:String,Summary:String")) { }
	}
}
