/*
 * One-table result set qryOptionStandardColumns_Timestamp, with a single ColumnName string per
 * row.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryOptionStandardColumns_TimestampDataSet : RadDataSet
	{
		public qryOptionStandardColumns_TimestampDataSet() : base(new RadDataTable("qryOptionStandardColumns_Timestamp", "ColumnName:String")) { }
	}
}
