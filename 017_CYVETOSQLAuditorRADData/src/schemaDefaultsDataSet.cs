/*
 * One-table result set schemaDefaults, with Name, Owner, CreateDate, Text and SQLScript per row.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaDefaultsDataSet : RadDataSet
	{
		public schemaDefaultsDataSet() : base(new RadDataTable("schemaDefaults", "Name:String,Owner:String,CreateDate:DateTime,Text:String,SQLScript:String")) { }
	}
}
