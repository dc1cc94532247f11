using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaColumnsDataSet : RadDataSet
	{
		public viewschemaColumnsDataSet() : base(new viewschemaColumnsDataTable()) { }

		public viewschemaColumnsDataTable viewschemaColumns { get { return (viewschemaColumnsDataTable)Tables["viewschemaColumns"]; } }

		public class viewschemaColumnsDataTable : RadDataTable
		{
			public viewschemaColumnsDataTable() : base("viewschemaColumns", "ObjectOwner:String,ObjectName:String,Name:String,ObjectType:String,Key:Boolean,Datatype:String,Length:Int32,Precision:Int32,Scale:Int32,Allow_Nulls:Boolean,Default_Value:String,Default_Object:Boolean,Default_Owner:String,Rule:String,Rule_Owner:String,Identity:Boolean,Identity_Seed:Int32,Identity_Increment:Int32,Is_RowGUID:Boolean,Formula:String,Collation:String,Description:String,Order:Int32,RecCount:Int32,UniqueCount:Int32,UniquePercentage:Int16,IsClusteredIndexCandidate:Boolean,EmptyNotNULLStringCount:Int32") { }

			public viewschemaColumnsRow this[int index] { get { return (viewschemaColumnsRow)Rows[index]; } }
			public viewschemaColumnsRow NewviewschemaColumnsRow() { return (viewschemaColumnsRow)NewRow(); }
			public void AddviewschemaColumnsRow(viewschemaColumnsRow row) { Rows.Add(row); }
			protected override System.Type GetRowType() { return typeof(viewschemaColumnsRow); }
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new viewschemaColumnsRow(builder); }
		}

		public class viewschemaColumnsRow : DataRow
		{
			internal viewschemaColumnsRow(DataRowBuilder builder) : base(builder) { }

			public string ObjectOwner { get { return (string)this["ObjectOwner"]; } set { this["ObjectOwner"] = value; } }
			public string ObjectName { get { return (string)this["ObjectName"]; } set { this["ObjectName"] = value; } }
			public string Name { get { return (string)this["Name"]; } set { this["Name"] = value; } }
			public string ObjectType { get { return (string)this["ObjectType"]; } set { this["ObjectType"] = value; } }
			public bool Key { get { return (bool)this["Key"]; } set { this["Key"] = value; } }
			public string Datatype { get { return (string)this["Datatype"]; } set { this["Datatype"] = value; } }
			public int Length { get { return (int)this["Length"]; } set { this["Length"] = value; } }
			public int Precision { get { return (int)this["Precision"]; } set { this["Precision"] = value; } }
			public int Scale { get { return (int)this["Scale"]; } set { this["Scale"] = value; } }
			public bool Allow_Nulls { get { return (bool)this["Allow_Nulls"]; } set { this["Allow_Nulls"] = value; } }
			public string Default_Value { get { return (string)this["Default_Value"]; } set { this["Default_Value"] = value; } }
			public bool Default_Object { get { return (bool)this["Default_Object"]; } set { this["Default_Object"] = value; } }
			public string Default_Owner { get { return (string)this["Default_Owner"]; } set { this["Default_Owner"] = value; } }
			public string Rule { get { return (string)this["Rule"]; } set { this["Rule"] = value; } }
			public string Rule_Owner { get { return (string)this["Rule_Owner"]; } set { this["Rule_Owner"] = value; } }
			public bool Identity { get { return (bool)this["Identity"]; } set { this["Identity"] = value; } }
			public int Identity_Seed { get { return (int)this["Identity_Seed"]; } set { this["Identity_Seed"] = value; } }
			public int Identity_Increment { get { return (int)this["Identity_Increment"]; } set { this["Identity_Increment"] = value; } }
			public bool Is_RowGUID { get { return (bool)this["Is_RowGUID"]; } set { this["Is_RowGUID"] = value; } }
			public string Formula { get { return (string)this["Formula"]; } set { this["Formula"] = value; } }
			public string Collation { get { return (string)this["Collation"]; } set { this["Collation"] = value; } }
			public string Description { get { return (string)this["Description"]; } set { this["Description"] = value; } }
			public int Order { get { return (int)this["Order"]; } set { this["Order"] = value; } }
			public int RecCount { get { return (int)this["RecCount"]; } set { this["RecCount"] = value; } }
			public int UniqueCount { get { return (int)this["UniqueCount"]; } set { this["UniqueCount"] = value; } }
			public short UniquePercentage { get { return (short)this["UniquePercentage"]; } set { this["UniquePercentage"] = value; } }
			public bool IsClusteredIndexCandidate { get { return (bool)this["IsClusteredIndexCandidate"]; } set { this["IsClusteredIndexCandidate"] = value; } }
			public int EmptyNotNULLStringCount { get { return (int)this["EmptyNotNULLStringCount"]; } set { this["EmptyNotNULLStringCount"] = value; } }

			public bool IsObjectOwnerNull() { return IsNull("ObjectOwner"); }
			public bool IsObjectNameNull() { return IsNull("ObjectName"); }
			public bool IsNameNull() { return IsNull("Name"); }
			public bool IsObjectTypeNull() { return IsNull("ObjectType"); }
			public bool IsKeyNull() { return IsNull("Key"); }
			public bool IsDatatypeNull() { return IsNull("Datatype"); }
			public bool IsLengthNull() { return IsNull("Length"); }
			public bool IsPrecisionNull() { return IsNull("Precision"); }
			public bool IsScaleNull() { return IsNull("Scale"); }
			public bool IsAllow_NullsNull() { return IsNull("Allow_Nulls"); }
			public bool IsDefault_ValueNull() { return IsNull("Default_Value"); }
			public bool IsDefault_ObjectNull() { return IsNull("Default_Object"); }
			public bool IsDefault_OwnerNull() { return IsNull("Default_Owner"); }
			public bool IsRuleNull() { return IsNull("Rule"); }
			public bool IsRule_OwnerNull() { return IsNull("Rule_Owner"); }
			public bool IsIdentityNull() { return IsNull("Identity"); }
			public bool IsIdentity_SeedNull() { return IsNull("Identity_Seed"); }
			public bool IsIdentity_IncrementNull() { return IsNull("Identity_Increment"); }
			public bool IsIs_RowGUIDNull() { return IsNull("Is_RowGUID"); }
			public bool IsFormulaNull() { return IsNull("Formula"); }
			public bool IsCollationNull() { return IsNull("Collation"); }
			public bool IsDescriptionNull() { return IsNull("Description"); }
			public bool IsOrderNull() { return IsNull("Order"); }
			public bool IsRecCountNull() { return IsNull("RecCount"); }
			public bool IsUniqueCountNull() { return IsNull("UniqueCount"); }
			public bool IsUniquePercentageNull() { return IsNull("UniquePercentage"); }
			public bool IsIsClusteredIndexCandidateNull() { return IsNull("IsClusteredIndexCandidate"); }
			public bool IsEmptyNotNULLStringCountNull() { return IsNull("EmptyNotNULLStringCount"); }
		}
	}
}
