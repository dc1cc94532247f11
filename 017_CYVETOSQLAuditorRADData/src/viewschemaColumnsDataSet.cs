/*
 * Builds a dataset around a typed table, viewschemaColumns, of 28 columns from ObjectOwner to
 * EmptyNotNULLStringCount. Its row class types only ObjectName, Name and EmptyNotNULLStringCount.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaColumnsDataSet : RadDataSet
	{
		public viewschemaColumnsDataSet() : base(new viewschemaColumnsDataTable()) { }

		public viewschemaColumnsDataTable viewschemaColumns { get { return (viewschemaColumnsDataTable)Tables["viewschemaColumns"]; } }

		public class viewschemaColumnsDataTable : RadDataTable
		{
			/// <summary>
			/// UniquePercentage is Int16 while the other counts are Int32, so reading it through
			/// the indexer yields a boxed short.
			/// </summary>
			public viewschemaColumnsDataTable() : base("viewschemaColumns", "ObjectOwner:String,ObjectName:String,Name:String,ObjectType:String,Key:Boolean,Datatype:String,Length:Int32,Precision:Int32,Scale:Int32,Allow_Nulls:Boolean,Default_Value:String,Default_Object:Boolean,Default_Owner:String,Rule:String,Rule_Owner:String,Identity:Boolean,Identity_Seed:Int32,Identity_Increment:Int32,Is_RowGUID:Boolean,Formula:String,Collation:String,Description:String,Order:Int32,RecCount:Int32,UniqueCount:Int32,UniquePercentage:Int16,IsClusteredIndexCandidate:Boolean,EmptyNotNULLStringCount:Int32") { }

			protected override System.Type GetRowType() { return typeof(viewschemaColumnsRow); }
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new viewschemaColumnsRow(builder); }
		}

		public class viewschemaColumnsRow : DataRow
		{
			internal viewschemaColumnsRow(DataRowBuilder builder) : base(builder) { }

			public string ObjectName { get { return (string)this["ObjectName"]; } set { this["ObjectName"] = value; } }
			public string Name { get { return (string)this["Name"]; } set { this["Name"] = value; } }
			/// <summary>
			/// Unboxes without a null check, so a DBNull count throws InvalidCastException; the
			/// other 25 columns are reached through the string indexer.
			/// </summary>
			public int EmptyNotNULLStringCount { get { return (int)this["EmptyNotNULLStringCount"]; } set { this["EmptyNotNULLStringCount"] = value; } }

		}
	}
}
