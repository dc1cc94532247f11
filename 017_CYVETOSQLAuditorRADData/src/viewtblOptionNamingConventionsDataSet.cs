/*
 * Untyped table with the first six columns of tblOptionNamingConventions; the two ExcludedPrefix
 * columns are absent.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblOptionNamingConventionsDataSet : RadDataSet
	{
		public viewtblOptionNamingConventionsDataSet() : base(new RadDataTable("viewtblOptionNamingConventions", "PrefixID:String,ObjectType:String,Description:String,PrefixValue:String,PrefixDefaultValue:String,OrderByIndex:Int32")) { }
	}
}
