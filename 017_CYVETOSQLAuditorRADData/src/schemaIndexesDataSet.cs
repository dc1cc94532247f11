/*
 * Strongly typed result set for schemaIndexes rows. The constructor hands the base one
 * schemaIndexesDataTable, whose GetRowType and NewRowFromBuilder overrides make it create
 * schemaIndexesRow instances. The schemaIndexes property casts that table back out of Tables by
 * name.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaIndexesDataSet : RadDataSet
	{
		public schemaIndexesDataSet() : base(new schemaIndexesDataTable()) { }

		/// <summary>
		/// Returns null if the name differs from the one in the table constructor; a table of
		/// another type under this name makes the cast throw.
		/// </summary>
		public schemaIndexesDataTable schemaIndexes { get { return (schemaIndexesDataTable)Tables["schemaIndexes"]; } }

		public class schemaIndexesDataTable : RadDataTable
		{
			/// <summary>
			/// The spec has nineteen columns; Order is one of the Booleans, and ColumnOrder is a
			/// separate Int32.
			/// </summary>
			public schemaIndexesDataTable() : base("schemaIndexes", "ObjectType:String,ObjectOwner:String,ObjectName:String,Name:String,ColumnName:String,Size:Int32,FillFactor:Int32,IsOnComputed:Boolean,NoRecompute:Boolean,Clustered:Boolean,PrimaryKey:Boolean,UniqueIndex:Boolean,UniqueConstraint:Boolean,Pad:Boolean,Ignoredup:Boolean,Order:Boolean,ColumnOrder:Int32,FileGroup:String,SQLScript:String") { }

			protected override System.Type GetRowType() { return typeof(schemaIndexesRow); }
			/// <summary>
			/// DataTable calls this for each new or loaded row, which is what makes the rows
			/// schemaIndexesRow.
			/// </summary>
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new schemaIndexesRow(builder); }
		}

		public class schemaIndexesRow : DataRow
		{
			internal schemaIndexesRow(DataRowBuilder builder) : base(builder) { }

			/// <summary>
			/// Each getter casts directly, so a DBNull value throws InvalidCastException; columns
			/// without a property must be read through the string indexer.
			/// </summary>
			public string ObjectOwner { get { return (string)this["ObjectOwner"]; } set { this["ObjectOwner"] = value; } }
			public string ObjectName { get { return (string)this["ObjectName"]; } set { this["ObjectName"] = value; } }
			public string Name { get { return (string)this["Name"]; } set { this["Name"] = value; } }
			public string ColumnName { get { return (string)this["ColumnName"]; } set { this["ColumnName"] = value; } }
			public bool Clustered { get { return (bool)this["Clustered"]; } set { this["Clustered"] = value; } }
			public bool PrimaryKey { get { return (bool)this["PrimaryKey"]; } set { this["PrimaryKey"] = value; } }
			public bool UniqueIndex { get { return (bool)this["UniqueIndex"]; } set { this["UniqueIndex"] = value; } }
			public bool UniqueConstraint { get { return (bool)this["UniqueConstraint"]; } set { this["UniqueConstraint"] = value; } }
			public string SQLScript { get { return (string)this["SQLScript"]; } set { this["SQLScript"] = value; } }

		}
	}
}
