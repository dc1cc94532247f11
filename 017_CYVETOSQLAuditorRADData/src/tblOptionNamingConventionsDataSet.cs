/*
 * Builds a dataset around a typed table, tblOptionNamingConventions, whose row class exposes the
 * string columns as properties. The table's two overrides make every row it creates a
 * tblOptionNamingConventionsRow, and the property getters and casts depend on that.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblOptionNamingConventionsDataSet : RadDataSet
	{
		public tblOptionNamingConventionsDataSet() : base(new tblOptionNamingConventionsDataTable()) { }

		/// <summary>
		/// Fetches by name the table given to the base constructor; the cast holds only while this
		/// string equals the name in the table's own constructor.
		/// </summary>
		public tblOptionNamingConventionsDataTable tblOptionNamingConventions { get { return (tblOptionNamingConventionsDataTable)Tables["tblOptionNamingConventions"]; } }

		public class tblOptionNamingConventionsDataTable : RadDataTable
		{
			public tblOptionNamingConventionsDataTable() : base("tblOptionNamingConventions", "PrefixID:String,ObjectType:String,Description:String,PrefixValue:String,PrefixDefaultValue:String,OrderByIndex:Int32,ExcludedPrefixValue:String,ExcludedPrefixDefaultValue:String") { }

			protected override System.Type GetRowType() { return typeof(tblOptionNamingConventionsRow); }
			/// <summary>
			/// DataTable calls this for each row it creates, including rows made through NewRow.
			/// </summary>
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new tblOptionNamingConventionsRow(builder); }
		}

		public class tblOptionNamingConventionsRow : DataRow
		{
			internal tblOptionNamingConventionsRow(DataRowBuilder builder) : base(builder) { }

			public string ObjectType { get { return (string)this["ObjectType"]; } set { this["ObjectType"] = value; } }
			public string Description { get { return (string)this["Description"]; } set { this["Description"] = value; } }
			public string PrefixValue { get { return (string)this["PrefixValue"]; } set { this["PrefixValue"] = value; } }
			public string PrefixDefaultValue { get { return (string)this["PrefixDefaultValue"]; } set { this["PrefixDefaultValue"] = value; } }
			public string ExcludedPrefixValue { get { return (string)this["ExcludedPrefixValue"]; } set { this["ExcludedPrefixValue"] = value; } }
			public string ExcludedPrefixDefaultValue { get { return (string)this["ExcludedPrefixDefaultValue"]; } set { this["ExcludedPrefixDefaultValue"] = value; } }

			/// <summary>
			/// Only this column has a null check; the getters cast directly, so reading a DBNull
			/// from any of the columns throws InvalidCastException.
			/// </summary>
			public bool IsPrefixDefaultValueNull() { return IsNull("PrefixDefaultValue"); }
		}
	}
}
