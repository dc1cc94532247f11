/*
 * Wraps one RadDataTable, viewschemaTriggers, with the same Name:Type column list as
 * schemaTriggersDataSet; only the table name differs.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaTriggersDataSet : RadDataSet
	{
		public viewschemaTriggersDataSet() : base(new RadDataTable("viewschemaTriggers", "TriggerOwner:String,TriggerName:String,TriggerFor:String,TriggerForOwner:String,TriggerForName:String,CreateDate:DateTime,Insert:Boolean,Update:Boolean,Delete:Boolean,Type:String,SQLScript:String")) { }
	}
}
