/*
 * One-table result set qryValidateTableName, pairing each Name with a Summary string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateTableNameDataSet : RadDataSet
	{
		public qryValidateTableNameDataSet() : base(new RadDataTable("qryValidateTableName", "Name:String,Summary:String")) { }
	}
}
