/*
 * Strongly typed result set for qryMenuLevel2, with the same nine-column spec as qryMenuLevel1.
 * The constructor installs one qryMenuLevel2DataTable, whose overrides make each row it creates a
 * qryMenuLevel2Row, and the qryMenuLevel2 property casts that table back out of Tables by name.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryMenuLevel2DataSet : RadDataSet
	{
		public qryMenuLevel2DataSet() : base(new qryMenuLevel2DataTable()) { }

		/// <summary>
		/// Looks the table up by the same name the table constructor passes, so renaming one
		/// without the other makes this return null.
		/// </summary>
		public qryMenuLevel2DataTable qryMenuLevel2 { get { return (qryMenuLevel2DataTable)Tables["qryMenuLevel2"]; } }

		public class qryMenuLevel2DataTable : RadDataTable
		{
			public qryMenuLevel2DataTable() : base("qryMenuLevel2", "MenuID:Int32,MenuName:String,Category:String,ParentMenuID:Int32,Level:Int32,URL:String,Description:String,ImageListIndex:Int32,LastSelected:Boolean") { }

			protected override System.Type GetRowType() { return typeof(qryMenuLevel2Row); }
			/// <summary>
			/// DataTable calls this for each new or loaded row, which is why its rows can be cast
			/// to qryMenuLevel2Row.
			/// </summary>
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new qryMenuLevel2Row(builder); }
		}

		public class qryMenuLevel2Row : DataRow
		{
			internal qryMenuLevel2Row(DataRowBuilder builder) : base(builder) { }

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
