/*
 * One-table result set qryValidateConstraintName, pairing each ConstraintName with a Summary
 * string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateConstraintNameDataSet : RadDataSet
	{
		public qryValidateConstraintNameDataSet() : base(new RadDataTable("qryValidateConstraintName", "ConstraintName:String,Summary:String")) { }
	}
}
