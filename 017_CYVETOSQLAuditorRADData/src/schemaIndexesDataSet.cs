using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaIndexesDataSet : RadDataSet
	{
		public schemaIndexesDataSet() : base(new schemaIndexesDataTable()) { }

		public schemaIndexesDataTable schemaIndexes { get { return (schemaIndexesDataTable)Tables["schemaIndexes"]; } }

		public class schemaIndexesDataTable : RadDataTable
		{
			public schemaIndexesDataTable() : base("schemaIndexes", "ObjectType:String,ObjectOwner:String,ObjectName:String,Name:String,ColumnName:String,Size:Int32,FillFactor:Int32,IsOnComputed:Boolean,NoRecompute:Boolean,Clustered:Boolean,PrimaryKey:Boolean,UniqueIndex:Boolean,UniqueConstraint:Boolean,Pad:Boolean,Ignoredup:Boolean,Order:Boolean,ColumnOrder:Int32,FileGroup:String,SQLScript:String") { }

			public schemaIndexesRow this[int index] { get { return (schemaIndexesRow)Rows[index]; } }
			public schemaIndexesRow NewschemaIndexesRow() { return (schemaIndexesRow)NewRow(); }
			public void AddschemaIndexesRow(schemaIndexesRow row) { Rows.Add(row); }
			protected override System.Type GetRowType() { return typeof(schemaIndexesRow); }
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new schemaIndexesRow(builder); }
		}

		public class schemaIndexesRow : DataRow
		{
			internal schemaIndexesRow(DataRowBuilder builder) : base(builder) { }

			public string ObjectType { get { return (string)this["ObjectType"]; } set { this["ObjectType"] = value; } }
			public string ObjectOwner { get { return (string)this["ObjectOwner"]; } set { this["ObjectOwner"] = value; } }
			public string ObjectName { get { return (string)this["ObjectName"]; } set { this["ObjectName"] = value; } }
			public string Name { get { return (string)this["Name"]; } set { this["Name"] = value; } }
			public string ColumnName { get { return (string)this["ColumnName"]; } set { this["ColumnName"] = value; } }
			public int Size { get { return (int)this["Size"]; } set { this["Size"] = value; } }
			public int FillFactor { get { return (int)this["FillFactor"]; } set { this["FillFactor"] = value; } }
			public bool IsOnComputed { get { return (bool)this["IsOnComputed"]; } set { this["IsOnComputed"] = value; } }
			public bool NoRecompute { get { return (bool)this["NoRecompute"]; } set { this["NoRecompute"] = value; } }
			public bool Clustered { get { return (bool)this["Clustered"]; } set { this["Clustered"] = value; } }
			public bool PrimaryKey { get { return (bool)this["PrimaryKey"]; } set { this["PrimaryKey"] = value; } }
			public bool UniqueIndex { get { return (bool)this["UniqueIndex"]; } set { this["UniqueIndex"] = value; } }
			public bool UniqueConstraint { get { return (bool)this["UniqueConstraint"]; } set { this["UniqueConstraint"] = value; } }
			public bool Pad { get { return (bool)this["Pad"]; } set { this["Pad"] = value; } }
			public bool Ignoredup { get { return (bool)this["Ignoredup"]; } set { this["Ignoredup"] = value; } }
			public bool Order { get { return (bool)this["Order"]; } set { this["Order"] = value; } }
			public int ColumnOrder { get { return (int)this["ColumnOrder"]; } set { this["ColumnOrder"] = value; } }
			public string FileGroup { get { return (string)this["FileGroup"]; } set { this["FileGroup"] = value; } }
			public string SQLScript { get { return (string)this["SQLScript"]; } set { this["SQLScript"] = value; } }

			public bool IsObjectTypeNull() { return IsNull("ObjectType"); }
			public bool IsObjectOwnerNull() { return IsNull("ObjectOwner"); }
			public bool IsObjectNameNull() { return IsNull("ObjectName"); }
			public bool IsNameNull() { return IsNull("Name"); }
			public bool IsColumnNameNull() { return IsNull("ColumnName"); }
			public bool IsSizeNull() { return IsNull("Size"); }
			public bool IsFillFactorNull() { return IsNull("FillFactor"); }
			public bool IsIsOnComputedNull() { return IsNull("IsOnComputed"); }
			public bool IsNoRecomputeNull() { return IsNull("NoRecompute"); }
			public bool IsClusteredNull() { return IsNull("Clustered"); }
			public bool IsPrimaryKeyNull() { return IsNull("PrimaryKey"); }
			public bool IsUniqueIndexNull() { return IsNull("UniqueIndex"); }
			public bool IsUniqueConstraintNull() { return IsNull("UniqueConstraint"); }
			public bool IsPadNull() { return IsNull("Pad"); }
			public bool IsIgnoredupNull() { return IsNull("Ignoredup"); }
			public bool IsOrderNull() { return IsNull("Order"); }
			public bool IsColumnOrderNull() { return IsNull("ColumnOrder"); }
			public bool IsFileGroupNull() { return IsNull("FileGroup"); }
			public bool IsSQLScriptNull() { return IsNull("SQLScript"); }
		}
	}
}
