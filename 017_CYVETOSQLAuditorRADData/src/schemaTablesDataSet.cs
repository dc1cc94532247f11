/*
 * Strongly typed result set for schemaTables. The constructor installs a schemaTablesDataTable
 * whose overrides make it create schemaTablesRow objects, and the schemaTables property retrieves
 * that table from Tables by name with a cast.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaTablesDataSet : RadDataSet
	{
		public schemaTablesDataSet() : base(new schemaTablesDataTable()) { }

		/// <summary>
		/// Returns null if no table has this exact name, so keep it equal to the table
		/// constructor's string.
		/// </summary>
		public schemaTablesDataTable schemaTables { get { return (schemaTablesDataTable)Tables["schemaTables"]; } }

		public class schemaTablesDataTable : RadDataTable
		{
			public schemaTablesDataTable() : base("schemaTables", "Owner:String,Name:String,ID:Int32,CreateDate:DateTime,DataSpaceUsed:Int32,Rows:Int32,SQLScript:String") { }

			protected override System.Type GetRowType() { return typeof(schemaTablesRow); }
			/// <summary>
			/// DataTable calls this for each row it creates or loads, which is why rows can be cast
			/// to schemaTablesRow.
			/// </summary>
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new schemaTablesRow(builder); }
		}

		public class schemaTablesRow : DataRow
		{
			internal schemaTablesRow(DataRowBuilder builder) : base(builder) { }

			/// <summary>
			/// Direct casts throw InvalidCastException on DBNull; SQLScript has no property and
			/// must be read through the string indexer.
			/// </summary>
			public string Owner { get { return (string)this["Owner"]; } set { this["Owner"] = value; } }
			public string Name { get { return (string)this["Name"]; } set { this["Name"] = value; } }
			public int ID { get { return (int)this["ID"]; } set { this["ID"] = value; } }
			public System.DateTime CreateDate { get { return (System.DateTime)this["CreateDate"]; } set { this["CreateDate"] = value; } }
			public int DataSpaceUsed { get { return (int)this["DataSpaceUsed"]; } set { this["DataSpaceUsed"] = value; } }
			public int Rows { get { return (int)this["Rows"]; } set { this["Rows"] = value; } }

		}
	}
}
