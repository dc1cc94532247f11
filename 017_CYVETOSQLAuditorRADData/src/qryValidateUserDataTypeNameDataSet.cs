/*
 * One-table result set qryValidateUserDataTypeName, pairing each Name with its Summary string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateUserDataTypeNameDataSet : RadDataSet
	{
		public qryValidateUserDataTypeNameDataSet() : base(new RadDataTable("qryValidateUserDataTypeName", "Name:String,Summary:String")) { }
	}
}
