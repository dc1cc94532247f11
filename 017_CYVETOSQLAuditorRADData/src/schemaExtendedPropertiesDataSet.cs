/*
 * One-table result set schemaExtendedProperties, with three Level type and name string pairs
 * followed by the property Name and Value.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaExtendedPropertiesDataSet : RadDataSet
	{
		public schemaExtendedPropertiesDataSet() : base(new RadDataTable("schemaExtendedProperties", "Level0Type:String,Level0Name:String,Level1Type:String,Level1Name:String,Level2Type:String,Level2Name:String,Name:String,Value:String")) { }
	}
}
