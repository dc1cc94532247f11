/*
 * Wraps one RadDataTable, schemaTriggers, described by comma-separated Name:Type pairs; Insert,
 * Update and Delete are Boolean columns.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaTriggersDataSet : RadDataSet
	{
		public schemaTriggersDataSet() : base(new RadDataTable("schemaTriggers", "TriggerOwner:String,TriggerName:String,TriggerFor:String,TriggerForOwner:String,TriggerForName:String,CreateDate:DateTime,Insert:Boolean,Update:Boolean,Delete:Boolean,Type:String,SQLScript:String")) { }
	}
}
