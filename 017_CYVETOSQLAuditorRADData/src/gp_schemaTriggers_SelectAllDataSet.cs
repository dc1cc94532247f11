/*
 * Holds one eleven-column table: five String name columns, a DateTime CreateDate, Boolean Insert,
 * Update and Delete flags, then String Type and SQLScript.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaTriggers_SelectAllDataSet : RadDataSet
	{
		public gp_schemaTriggers_SelectAllDataSet() : base(new RadDataTable("gp_schemaTriggers_SelectAll", "TriggerOwner:String,TriggerName:String,TriggerFor:String,TriggerForOwner:String,TriggerForName:String,CreateDate:DateTime,Insert:Boolean,Update:Boolean,Delete:Boolean,Type:String,SQLScript:String")) { }
	}
}
