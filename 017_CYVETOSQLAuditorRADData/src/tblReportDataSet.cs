/*
 * Builds a dataset around a typed table, tblReport, whose rows expose all eight columns as
 * properties. Callers create a detached row with NewtblReportRow, set its values, then add it with
 * AddtblReportRow. The indexer reads rows back by position.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblReportDataSet : RadDataSet
	{
		public tblReportDataSet() : base(new tblReportDataTable()) { }

		public tblReportDataTable tblReport { get { return (tblReportDataTable)Tables["tblReport"]; } }

		public class tblReportDataTable : RadDataTable
		{
			public tblReportDataTable() : base("tblReport", "ReportItemID:Int32,ObjectID:Int32,Name:String,CategoryID:Int32,Summary:String,RuleID:String,ParentName:String,ObjectName:String") { }

			/// <summary>
			/// Position follows Rows order; an index outside 0 to Count minus 1 throws
			/// IndexOutOfRangeException.
			/// </summary>
			public tblReportRow this[int index] { get { return (tblReportRow)Rows[index]; } }
			public tblReportRow NewtblReportRow() { return (tblReportRow)NewRow(); }
			public void AddtblReportRow(tblReportRow row) { Rows.Add(row); }
			protected override System.Type GetRowType() { return typeof(tblReportRow); }
			/// <summary>
			/// Makes the cast in NewtblReportRow succeed, since NewRow builds rows through this
			/// override.
			/// </summary>
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new tblReportRow(builder); }
		}

		public class tblReportRow : DataRow
		{
			internal tblReportRow(DataRowBuilder builder) : base(builder) { }

			/// <summary>
			/// Getters cast with no null check; for example, reading Summary from a row whose
			/// Summary is DBNull throws InvalidCastException.
			/// </summary>
			public int ReportItemID { get { return (int)this["ReportItemID"]; } set { this["ReportItemID"] = value; } }
			public int ObjectID { get { return (int)this["ObjectID"]; } set { this["ObjectID"] = value; } }
			public string Name { get { return (string)this["Name"]; } set { this["Name"] = value; } }
			public int CategoryID { get { return (int)this["CategoryID"]; } set { this["CategoryID"] = value; } }
			public string Summary { get { return (string)this["Summary"]; } set { this["Summary"] = value; } }
			public string RuleID { get { return (string)this["RuleID"]; } set { this["RuleID"] = value; } }
			public string ParentName { get { return (string)this["ParentName"]; } set { this["ParentName"] = value; } }
			public string ObjectName { get { return (string)this["ObjectName"]; } set { this["ObjectName"] = value; } }

		}
	}
}
