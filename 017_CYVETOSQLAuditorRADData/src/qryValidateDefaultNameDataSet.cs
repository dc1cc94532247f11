/*
 * One-table result set qryValidateDefaultName, pairing each Name with a Summary string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateDefaultNameDataSet : RadDataSet
	{
		public qryValidateDefaultNameDataSet() : base(new RadDataTable("qryValidateDefaultName", "Name:String,Summary:String")) { }
	}
}
