/*
 * Holds one table of three columns: an Int32 ID followed by String StandardName and Description.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblOptionStandardDescriptions_SelectAllDataSet : RadDataSet
	{
		public gp_tblOptionStandardDescriptions_SelectAllDataSet() : base(new RadDataTable("gp_tblOptionStandardDescriptions_SelectAll", "ID:Int32,StandardName:String,Description:String")) { }
	}
}
