/*
 * Holds a three-column QryTablePrimaryKeySummary table: an Int32 index count, a Boolean PrimaryKey
 * flag and a String TableName.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class QryTablePrimaryKeySummaryDataSet : RadDataSet
	{
		public QryTablePrimaryKeySummaryDataSet() : base(new RadDataTable("QryTablePrimaryKeySummary", "TableIndexCount:Int32,PrimaryKey:Boolean,TableName:String")) { }
	}
}
