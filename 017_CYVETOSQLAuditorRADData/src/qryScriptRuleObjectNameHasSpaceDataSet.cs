/*
 * Strongly typed result set for qryScriptRuleObjectNameHasSpace. The constructor installs one
 * typed table whose row factory yields qryScriptRuleObjectNameHasSpaceRow, and the same-named
 * property casts that table back out of Tables.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qryScriptRuleObjectNameHasSpaceDataSet : RadDataSet
	{
		public qryScriptRuleObjectNameHasSpaceDataSet() : base(new qryScriptRuleObjectNameHasSpaceDataTable()) { }

		/// <summary>
		/// Returns null if no table carries this exact name, since the lookup string must match the
		/// table constructor's.
		/// </summary>
		public qryScriptRuleObjectNameHasSpaceDataTable qryScriptRuleObjectNameHasSpace { get { return (qryScriptRuleObjectNameHasSpaceDataTable)Tables["qryScriptRuleObjectNameHasSpace"]; } }

		public class qryScriptRuleObjectNameHasSpaceDataTable : RadDataTable
		{
			public qryScriptRuleObjectNameHasSpaceDataTable() : base("qryScriptRuleObjectNameHasSpace", "ObjectType:String,Name:String,Summary:String,ParentName:String") { }

			protected override System.Type GetRowType() { return typeof(qryScriptRuleObjectNameHasSpaceRow); }
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new qryScriptRuleObjectNameHasSpaceRow(builder); }
		}

		public class qryScriptRuleObjectNameHasSpaceRow : DataRow
		{
			internal qryScriptRuleObjectNameHasSpaceRow(DataRowBuilder builder) : base(builder) { }

			/// <summary>
			/// Direct casts throw InvalidCastException on DBNull; ParentName has no property and is
			/// reached only through the string indexer.
			/// </summary>
			public string ObjectType { get { return (string)this["ObjectType"]; } set { this["ObjectType"] = value; } }
			public string Name { get { return (string)this["Name"]; } set { this["Name"] = value; } }
			public string Summary { get { return (string)this["Summary"]; } set { this["Summary"] = value; } }

			/// <summary>
			/// Lets callers test ObjectType for DBNull before reading the ObjectType property,
			/// which would otherwise throw.
			/// </summary>
			public bool IsObjectTypeNull() { return IsNull("ObjectType"); }
		}
	}
}
