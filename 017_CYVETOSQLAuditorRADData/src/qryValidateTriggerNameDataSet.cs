/*
 * One-table result set qryValidateTriggerName, pairing each TriggerName with a Summary string.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryValidateTriggerNameDataSet : RadDataSet
	{
		public qryValidateTriggerNameDataSet() : base(new RadDataTable("qryValidateTriggerName", "TriggerName:String,Summary:String")) { }
	}
}
