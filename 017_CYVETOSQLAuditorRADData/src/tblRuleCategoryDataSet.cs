/*
 * Builds a dataset around a typed table, tblRuleCategory, that can look up a row by its
 * CategoryID.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblRuleCategoryDataSet : RadDataSet
	{
		public tblRuleCategoryDataSet() : base(new tblRuleCategoryDataTable()) { }

		public tblRuleCategoryDataTable tblRuleCategory { get { return (tblRuleCategoryDataTable)Tables["tblRuleCategory"]; } }

		public class tblRuleCategoryDataTable : RadDataTable
		{
			/// <summary>
			/// The third argument names CategoryID, the column that FindByCategoryID needs to be
			/// the table's key.
			/// </summary>
			public tblRuleCategoryDataTable() : base("tblRuleCategory", "CategoryID:Int32,CategoryName:String", "CategoryID") { }

			/// <summary>
			/// Returns null when no row has that CategoryID; Rows.Find throws
			/// MissingPrimaryKeyException if the table has no primary key.
			/// </summary>
			public tblRuleCategoryRow FindByCategoryID(int CategoryID) { return (tblRuleCategoryRow)Rows.Find(CategoryID); }
			protected override System.Type GetRowType() { return typeof(tblRuleCategoryRow); }
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new tblRuleCategoryRow(builder); }
		}

		public class tblRuleCategoryRow : DataRow
		{
			internal tblRuleCategoryRow(DataRowBuilder builder) : base(builder) { }

			public string CategoryName { get { return (string)this["CategoryName"]; } set { this["CategoryName"] = value; } }

		}
	}
}
