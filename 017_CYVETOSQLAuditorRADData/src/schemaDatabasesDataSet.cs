/*
 * Strongly typed result set for schemaDatabases. The constructor installs a
 * schemaDatabasesDataTable, whose overrides make the table build schemaDatabasesRow objects, and
 * the schemaDatabases property fetches that table back from Tables by name and casts it.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaDatabasesDataSet : RadDataSet
	{
		public schemaDatabasesDataSet() : base(new schemaDatabasesDataTable()) { }

		/// <summary>
		/// Yields null when no table has this exact name, so it must match the string in the table
		/// constructor.
		/// </summary>
		public schemaDatabasesDataTable schemaDatabases { get { return (schemaDatabasesDataTable)Tables["schemaDatabases"]; } }

		public class schemaDatabasesDataTable : RadDataTable
		{
			public schemaDatabasesDataTable() : base("schemaDatabases", "DatabaseServer:String,DatabaseName:String,DatabaseCurrent:Boolean,Version:String,Collation:String,TimesProcessed:Int32,SecondsAverage:Int32,LastProcessedDate:DateTime") { }

			protected override System.Type GetRowType() { return typeof(schemaDatabasesRow); }
			/// <summary>
			/// DataTable calls this for every row it creates or loads, so each row can be cast to
			/// schemaDatabasesRow.
			/// </summary>
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new schemaDatabasesRow(builder); }
		}

		public class schemaDatabasesRow : DataRow
		{
			internal schemaDatabasesRow(DataRowBuilder builder) : base(builder) { }

			/// <summary>
			/// Direct casts throw InvalidCastException on DBNull; only four of the eight columns
			/// have typed properties.
			/// </summary>
			public string DatabaseServer { get { return (string)this["DatabaseServer"]; } set { this["DatabaseServer"] = value; } }
			public string DatabaseName { get { return (string)this["DatabaseName"]; } set { this["DatabaseName"] = value; } }
			public string Collation { get { return (string)this["Collation"]; } set { this["Collation"] = value; } }
			public System.DateTime LastProcessedDate { get { return (System.DateTime)this["LastProcessedDate"]; } set { this["LastProcessedDate"] = value; } }

		}
	}
}
