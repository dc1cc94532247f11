/*
 * One-table result set qryReportRuleDateDataViolatesUserSettings, listing TableName and ColumnName
 * string pairs.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryReportRuleDateDataViolatesUserSettingsDataSet : RadDataSet
	{
		public qryReportRuleDateDataViolatesUserSettingsDataSet() : base(new RadDataTable("qryReportRuleDateDataViolatesUserSettings", "TableName:String,ColumnName:String")) { }
	}
}
