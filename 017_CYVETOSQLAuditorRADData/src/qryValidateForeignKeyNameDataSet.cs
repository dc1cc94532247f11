/*
 * One-table result set qryValidateForeignKeyName, pairing each Name with its Summary string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateForeignKeyNameDataSet : RadDataSet
	{
		public qryValidateForeignKeyNameDataSet() : base(new RadDataTable("qryValidateForeignKeyName", "Name:String,Summary:String")) { }
	}
}
