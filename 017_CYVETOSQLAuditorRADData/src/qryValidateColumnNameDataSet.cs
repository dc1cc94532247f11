/*
 * One-table result set qryValidateColumnName, pairing each Name with a Summary string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateColumnNameDataSet : RadDataSet
	{
		public qryValidateColumnNameDataSet() : base(new RadDataTable("qryValidateColumnName", "Name:String,Summary:String")) { }
	}
}
