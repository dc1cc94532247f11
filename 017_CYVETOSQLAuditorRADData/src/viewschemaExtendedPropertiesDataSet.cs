/*
 * Wraps one RadDataTable, viewschemaExtendedProperties, of three Type/Name String pairs for levels
 * 0 to 2, plus Name and Value.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaExtendedPropertiesDataSet : RadDataSet
	{
		public viewschemaExtendedPropertiesDataSet() : base(new RadDataTable("viewschemaExtendedProperties", "Level0Type:String,Level0Name:String,Level1Type:String,Level1Name:String,Level2Type:String,Level2Name:String,Name:String,Value:String")) { }
	}
}
