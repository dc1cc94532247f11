/*
 * One-table result set qryValidateIndexName, pairing each Name with a Summary string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateIndexNameDataSet : RadDataSet
	{
		public qryValidateIndexNameDataSet() : base(new RadDataTable("qryValidateIndexName", "Name:String,Summary:String")) { }
	}
}
