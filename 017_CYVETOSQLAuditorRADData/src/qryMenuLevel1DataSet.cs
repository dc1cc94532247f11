/*
 * Strongly typed result set for qryMenuLevel1, so callers read menu rows through properties
 * instead of string lookups. The constructor hands its base one qryMenuLevel1DataTable. That
 * table's overrides make every row it creates a qryMenuLevel1Row, and the qryMenuLevel1 property
 * casts the table back out of Tables by name.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryMenuLevel1DataSet : RadDataSet
	{
		public qryMenuLevel1DataSet() : base(new qryMenuLevel1DataTable()) { }

		/// <summary>
		/// Looks the table up by the same name the table constructor passes, so renaming one
		/// without the other makes this return null.
		/// </summary>
		public qryMenuLevel1DataTable qryMenuLevel1 { get { return (qryMenuLevel1DataTable)Tables["qryMenuLevel1"]; } }

		public class qryMenuLevel1DataTable : RadDataTable
		{
			public qryMenuLevel1DataTable() : base("qryMenuLevel1", "MenuID:Int32,MenuName:String,Category:String,ParentMenuID:Int32,Level:Int32,URL:String,Description:String,ImageListIndex:Int32,LastSelected:Boolean") { }

			protected override System.Type GetRowType() { return typeof(qryMenuLevel1Row); }
			/// <summary>
			/// DataTable calls this for each new or loaded row, which is why its rows can be cast
			/// to qryMenuLevel1Row.
			/// </summary>
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new qryMenuLevel1Row(builder); }
		}

		public class qryMenuLevel1Row : DataRow
		{
			internal qryMenuLevel1Row(DataRowBuilder builder) : base(builder) { }

			/// <summary>
			/// Each getter casts the stored value directly, so a DBNull field throws
			/// InvalidCastException; Level has no typed property.
			/// </summary>
			public int MenuID { get { return (int)this["MenuID"]; } set { this["MenuID"] = value; } }
			public string MenuName { get { return (string)this["MenuName"]; } set { this["MenuName"] = value; } }
			public string Category { get { return (string)this["Category"]; } set { this["Category"] = value; } }
			public int ParentMenuID { get { return (int)this["ParentMenuID"]; } set { this["ParentMenuID"] = value; } }
			public string URL { get { return (string)this["URL"]; } set { this["URL"] = value; } }
			public string Description { get { return (string)this["Description"]; } set { this["Description"] = value; } }
			public int ImageListIndex { get { return (int)this["ImageListIndex"]; } set { this["ImageListIndex"] = value; } }
			public bool LastSelected { get { return (bool)this["LastSelected"]; } set { this["LastSelected"] = value; } }

		}
	}
}
