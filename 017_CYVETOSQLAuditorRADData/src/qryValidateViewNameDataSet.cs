/*
 * One-table result set qryValidateViewName, pairing each Name with a Summary string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateViewNameDataSet : RadDataSet
	{
		public qryValidateViewNameDataSet() : base(new RadDataTable("qryValidateViewName", "Name:String,Summary:String")) { }
	}
}
