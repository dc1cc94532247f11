/*
 * Holds one table of eight String columns: a Type and Name pair for each of levels 0 to 2, then
 * Name and Value.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaExtendedProperties_SelectAllDataSet : RadDataSet
	{
		public gp_schemaExtendedProperties_SelectAllDataSet() : base(new RadDataTable("gp_schemaExtendedProperties_SelectAll", "Level0Type:String,Level0Name:String,Level1Type:String,Level1Name:String,Level2Type:String,Level2Name:String,Name:String,Value:String")) { }
	}
}
