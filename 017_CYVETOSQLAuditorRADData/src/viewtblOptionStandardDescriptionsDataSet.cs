/*
 * Wraps one RadDataTable, viewtblOptionStandardDescriptions, with the ID, StandardName and
 * Description columns of tblOptionStandardDescriptions.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblOptionStandardDescriptionsDataSet : RadDataSet
	{
		public viewtblOptionStandardDescriptionsDataSet() : base(new RadDataTable("viewtblOptionStandardDescriptions", "ID:Int32,StandardName:String,Description:String")) { }
	}
}
