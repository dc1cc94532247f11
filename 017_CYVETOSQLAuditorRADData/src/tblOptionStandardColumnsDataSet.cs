/*
 * Builds a dataset around a typed table, tblOptionStandardColumns, with typed rows plus helpers to
 * create rows, add them and reach the Datatype column. A new row comes from
 * NewtblOptionStandardColumnsRow, gets its values set, and joins the table only once it is passed
 * to AddtblOptionStandardColumnsRow.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblOptionStandardColumnsDataSet : RadDataSet
	{
		public tblOptionStandardColumnsDataSet() : base(new tblOptionStandardColumnsDataTable()) { }

		public tblOptionStandardColumnsDataTable tblOptionStandardColumns { get { return (tblOptionStandardColumnsDataTable)Tables["tblOptionStandardColumns"]; } }

		public class tblOptionStandardColumnsDataTable : RadDataTable
		{
			public tblOptionStandardColumnsDataTable() : base("tblOptionStandardColumns", "ColumnID:Int32,ColumnName:String,Datatype:String,DefaultValue:String,AllowNulls:Boolean,Description:String,WithCheck:Boolean,DataLength:Int32") { }

			/// <summary>
			/// Looked up by name, so it returns null if the Datatype entry in the column list is
			/// renamed.
			/// </summary>
			public DataColumn DatatypeColumn { get { return Columns["Datatype"]; } }
			public tblOptionStandardColumnsRow NewtblOptionStandardColumnsRow() { return (tblOptionStandardColumnsRow)NewRow(); }
			/// <summary>
			/// Rows.Add throws if the row already belongs to a table, so each new row can be added
			/// only once.
			/// </summary>
			public void AddtblOptionStandardColumnsRow(tblOptionStandardColumnsRow row) { Rows.Add(row); }
			protected override System.Type GetRowType() { return typeof(tblOptionStandardColumnsRow); }
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new tblOptionStandardColumnsRow(builder); }
		}

		public class tblOptionStandardColumnsRow : DataRow
		{
			internal tblOptionStandardColumnsRow(DataRowBuilder builder) : base(builder) { }

			public string ColumnName { get { return (string)this["ColumnName"]; } set { this["ColumnName"] = value; } }
			public string Datatype { get { return (string)this["Datatype"]; } set { this["Datatype"] = value; } }
			public string DefaultValue { get { return (string)this["DefaultValue"]; } set { this["DefaultValue"] = value; } }
			public bool AllowNulls { get { return (bool)this["AllowNulls"]; } set { this["AllowNulls"] = value; } }
			public string Description { get { return (string)this["Description"]; } set { this["Description"] = value; } }
			public bool WithCheck { get { return (bool)this["WithCheck"]; } set { this["WithCheck"] = value; } }
			public int DataLength { get { return (int)this["DataLength"]; } set { this["DataLength"] = value; } }

			/// <summary>
			/// AllowNulls, WithCheck and DataLength unbox directly, so a DBNull in them throws
			/// InvalidCastException; Description alone gets a null check.
			/// </summary>
			public bool IsDescriptionNull() { return IsNull("Description"); }
		}
	}
}
