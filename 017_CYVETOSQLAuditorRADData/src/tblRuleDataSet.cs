/*
 * Builds a dataset around a typed table, tblRule, holding per-rule text, flags, counters and
 * script settings. Its row class exposes most columns as typed properties and offers null checks
 * for six of them. The table's overrides make every row it creates a tblRuleRow, which the casts
 * rely on.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblRuleDataSet : RadDataSet
	{
		public tblRuleDataSet() : base(new tblRuleDataTable()) { }

		/// <summary>
		/// The name here must match the one in the tblRuleDataTable constructor, or the lookup
		/// finds no typed table.
		/// </summary>
		public tblRuleDataTable tblRule { get { return (tblRuleDataTable)Tables["tblRule"]; } }

		public class tblRuleDataTable : RadDataTable
		{
			/// <summary>
			/// RuleID goes in the third argument, the same slot tblRuleCategoryDataTable uses for
			/// the CategoryID its Rows.Find lookup needs as key. SortOrder, RuleUnselectedReasonID
			/// and RuleIntID are Int16, which the short properties below must match.
			/// </summary>
			public tblRuleDataTable() : base("tblRule", "RuleID:String,SortOrder:Int16,Title:String,Description:String,ReasonURL:String,CategoryID:Int32,WizardDescription:String,ScriptActionDescription:String,HasToBeProcessed:Boolean,IsProcessed:Boolean,IsEnabled:Boolean,RecordAffected:String,ProcessSummary:String,RuleUnselectedReasonID:Int16,RuleIntID:Int16,TotalTimes:Int32,SelectedTimes:Int32,ImplementedTimes:Int32,AgreeTimes:Int32,DisagreeTimes:Int32,TooHardToImplementTimes:Int32,IgnoreTimes:Int32,DontUnderstandTimes:Int32,TimeTaken:Int32,HTMLMessageWhyScriptCantAlwaysRun:String,ShouldRefreshSchemaBeforeGenerateScript:Boolean", "RuleID") { }

			protected override System.Type GetRowType() { return typeof(tblRuleRow); }
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new tblRuleRow(builder); }
		}

		/// <summary>
		/// Values are read and written by column name, so each string in the properties must match
		/// a name in the table's column list.
		/// </summary>
		public class tblRuleRow : DataRow
		{
			internal tblRuleRow(DataRowBuilder builder) : base(builder) { }

			public string RuleID { get { return (string)this["RuleID"]; } set { this["RuleID"] = value; } }
			/// <summary>
			/// Unboxing needs the exact stored type. The column is Int16, so a stored 5 is a boxed
			/// short and the (short) cast works; an Int32 column holding 5 would throw
			/// InvalidCastException.
			/// </summary>
			public short SortOrder { get { return (short)this["SortOrder"]; } set { this["SortOrder"] = value; } }
			public string Title { get { return (string)this["Title"]; } set { this["Title"] = value; } }
			public string Description { get { return (string)this["Description"]; } set { this["Description"] = value; } }
			public string ReasonURL { get { return (string)this["ReasonURL"]; } set { this["ReasonURL"] = value; } }
			public int CategoryID { get { return (int)this["CategoryID"]; } set { this["CategoryID"] = value; } }
			public string WizardDescription { get { return (string)this["WizardDescription"]; } set { this["WizardDescription"] = value; } }
			public string ScriptActionDescription { get { return (string)this["ScriptActionDescription"]; } set { this["ScriptActionDescription"] = value; } }
			public bool HasToBeProcessed { get { return (bool)this["HasToBeProcessed"]; } set { this["HasToBeProcessed"] = value; } }
			public bool IsProcessed { get { return (bool)this["IsProcessed"]; } set { this["IsProcessed"] = value; } }
			public bool IsEnabled { get { return (bool)this["IsEnabled"]; } set { this["IsEnabled"] = value; } }
			public string RecordAffected { get { return (string)this["RecordAffected"]; } set { this["RecordAffected"] = value; } }
			public string ProcessSummary { get { return (string)this["ProcessSummary"]; } set { this["ProcessSummary"] = value; } }
			public short RuleUnselectedReasonID { get { return (short)this["RuleUnselectedReasonID"]; } set { this["RuleUnselectedReasonID"] = value; } }
			public short RuleIntID { get { return (short)this["RuleIntID"]; } set { this["RuleIntID"] = value; } }
			/// <summary>
			/// TotalTimes has no property and is read through the row's string indexer; the
			/// counters from here on are Int32.
			/// </summary>
			public int SelectedTimes { get { return (int)this["SelectedTimes"]; } set { this["SelectedTimes"] = value; } }
			public int ImplementedTimes { get { return (int)this["ImplementedTimes"]; } set { this["ImplementedTimes"] = value; } }
			public int AgreeTimes { get { return (int)this["AgreeTimes"]; } set { this["AgreeTimes"] = value; } }
			public int DisagreeTimes { get { return (int)this["DisagreeTimes"]; } set { this["DisagreeTimes"] = value; } }
			public int TooHardToImplementTimes { get { return (int)this["TooHardToImplementTimes"]; } set { this["TooHardToImplementTimes"] = value; } }
			public int IgnoreTimes { get { return (int)this["IgnoreTimes"]; } set { this["IgnoreTimes"] = value; } }
			public int DontUnderstandTimes { get { return (int)this["DontUnderstandTimes"]; } set { this["DontUnderstandTimes"] = value; } }
			public int TimeTaken { get { return (int)this["TimeTaken"]; } set { this["TimeTaken"] = value; } }
			public string HTMLMessageWhyScriptCantAlwaysRun { get { return (string)this["HTMLMessageWhyScriptCantAlwaysRun"]; } set { this["HTMLMessageWhyScriptCantAlwaysRun"] = value; } }
			public bool ShouldRefreshSchemaBeforeGenerateScript { get { return (bool)this["ShouldRefreshSchemaBeforeGenerateScript"]; } set { this["ShouldRefreshSchemaBeforeGenerateScript"] = value; } }

			/// <summary>
			/// Check these before reading the matching property: the getters cast directly, so a
			/// DBNull in Description, for example, throws InvalidCastException.
			/// </summary>
			public bool IsDescriptionNull() { return IsNull("Description"); }
			public bool IsReasonURLNull() { return IsNull("ReasonURL"); }
			public bool IsScriptActionDescriptionNull() { return IsNull("ScriptActionDescription"); }
			public bool IsRecordAffectedNull() { return IsNull("RecordAffected"); }
			public bool IsProcessSummaryNull() { return IsNull("ProcessSummary"); }
			/// <summary>
			/// This check matters most for a bool property, since unboxing DBNull to bool throws;
			/// the other value-type properties have no such check.
			/// </summary>
			public bool IsShouldRefreshSchemaBeforeGenerateScriptNull() { return IsNull("ShouldRefreshSchemaBeforeGenerateScript"); }
		}
	}
}
