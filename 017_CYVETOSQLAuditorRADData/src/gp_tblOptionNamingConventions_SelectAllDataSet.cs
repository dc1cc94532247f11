/*
 * Holds one six-column table of five String columns, including PrefixValue and PrefixDefaultValue,
 * and an Int32 OrderByIndex.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblOptionNamingConventions_SelectAllDataSet : RadDataSet
	{
		public gp_tblOptionNamingConventions_SelectAllDataSet() : base(new RadDataTable("gp_tblOptionNamingConventions_SelectAll", "PrefixID:String,ObjectType:String,Description:String,PrefixValue:String,PrefixDefaultValue:String,OrderByIndex:Int32")) { }
	}
}
