using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaTablesDataSet : RadDataSet
	{
		public schemaTablesDataSet() : base(new schemaTablesDataTable()) { }

		public schemaTablesDataTable schemaTables { get { return (schemaTablesDataTable)Tables["schemaTables"]; } }

		public class schemaTablesDataTable : RadDataTable
		{
			public schemaTablesDataTable() : base("schemaTables", "Owner:String,Name:String,ID:Int32,CreateDate:DateTime,DataSpaceUsed:Int32,Rows:Int32,SQLScript:String") { }

			public schemaTablesRow this[int index] { get { return (schemaTablesRow)Rows[index]; } }
			public schemaTablesRow NewschemaTablesRow() { return (schemaTablesRow)NewRow(); }
			public void AddschemaTablesRow(schemaTablesRow row) { Rows.Add(row); }
			protected override System.Type GetRowType() { return typeof(schemaTablesRow); }
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new schemaTablesRow(builder); }
		}

		public class schemaTablesRow : DataRow
		{
			internal schemaTablesRow(DataRowBuilder builder) : base(builder) { }

			public string Owner { get { return (string)this["Owner"]; } set { this["Owner"] = value; } }
			public string Name { get { return (string)this["Name"]; } set { this["Name"] = value; } }
			public int ID { get { return (int)this["ID"]; } set { this["ID"] = value; } }
			public System.DateTime CreateDate { get { return (System.DateTime)this["CreateDate"]; } set { this["CreateDate"] = value; } }
			public int DataSpaceUsed { get { return (int)this["DataSpaceUsed"]; } set { this["DataSpaceUsed"] = value; } }
			public int Rows { get { return (int)this["Rows"]; } set { this["Rows"] = value; } }
			public string SQLScript { get { return (string)this["SQLScript"]; } set { this["SQLScript"] = value; } }

			public bool IsOwnerNull() { return IsNull("Owner"); }
			public bool IsNameNull() { return IsNull("Name"); }
			public bool IsIDNull() { return IsNull("ID"); }
			public bool IsCreateDateNull() { return IsNull("CreateDate"); }
			public bool IsDataSpaceUsedNull() { return IsNull("DataSpaceUsed"); }
			public bool IsRowsNull() { return IsNull("Rows"); }
			public bool IsSQLScriptNull() { return IsNull("SQLScript"); }
		}
	}
}
