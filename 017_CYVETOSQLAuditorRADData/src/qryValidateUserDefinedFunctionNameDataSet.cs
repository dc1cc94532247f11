/*
 * One-table result set qryValidateUserDefinedFunctionName, pairing each Name with its Summary
 * string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateUserDefinedFunctionNameDataSet : RadDataSet
	{
		public qryValidateUserDefinedFunctionNameDataSet() : base(new RadDataTable("qryValidateUserDefinedFunctionName", "Name:String,Summary:String")) { }
	}
}
