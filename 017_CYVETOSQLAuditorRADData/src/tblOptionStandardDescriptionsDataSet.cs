/*
 * Wraps one RadDataTable, tblOptionStandardDescriptions, of an Int32 ID and String StandardName
 * and Description.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblOptionStandardDescriptionsDataSet : RadDataSet
	{
		public tblOptionStandardDescriptionsDataSet() : base(new RadDataTable("tblOptionStandardDescriptions", "ID:Int32,StandardName:String,Description:String")) { }
	}
}
