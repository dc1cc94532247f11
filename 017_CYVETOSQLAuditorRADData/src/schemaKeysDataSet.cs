using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaKeysDataSet : RadDataSet
	{
		public schemaKeysDataSet() : base(new schemaKeysDataTable()) { }

		public schemaKeysDataTable schemaKeys { get { return (schemaKeysDataTable)Tables["schemaKeys"]; } }

		public class schemaKeysDataTable : RadDataTable
		{
			public schemaKeysDataTable() : base("schemaKeys", "ObjectOwner:String,ObjectName:String,Name:String,KeyColumn:String,ReferencedTableOwner:String,ReferencedTableName:String,ReferencedColumn:String,ReferencedKey:String,Order:Int32,FillFactor:Int32,Checked:Boolean,Clustered:Boolean,ExcludeReplication:Boolean,IsUpdateCascade:Boolean,IsDeleteCascade:Boolean,ID:Int32") { }

			public schemaKeysRow this[int index] { get { return (schemaKeysRow)Rows[index]; } }
			public schemaKeysRow NewschemaKeysRow() { return (schemaKeysRow)NewRow(); }
			public void AddschemaKeysRow(schemaKeysRow row) { Rows.Add(row); }
			protected override System.Type GetRowType() { return typeof(schemaKeysRow); }
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new schemaKeysRow(builder); }
		}

		public class schemaKeysRow : DataRow
		{
			internal schemaKeysRow(DataRowBuilder builder) : base(builder) { }

			public string ObjectOwner { get { return (string)this["ObjectOwner"]; } set { this["ObjectOwner"] = value; } }
			public string ObjectName { get { return (string)this["ObjectName"]; } set { this["ObjectName"] = value; } }
			public string Name { get { return (string)this["Name"]; } set { this["Name"] = value; } }
			public string KeyColumn { get { return (string)this["KeyColumn"]; } set { this["KeyColumn"] = value; } }
			public string ReferencedTableOwner { get { return (string)this["ReferencedTableOwner"]; } set { this["ReferencedTableOwner"] = value; } }
			public string ReferencedTableName { get { return (string)this["ReferencedTableName"]; } set { this["ReferencedTableName"] = value; } }
			public string ReferencedColumn { get { return (string)this["ReferencedColumn"]; } set { this["ReferencedColumn"] = value; } }
			public string ReferencedKey { get { return (string)this["ReferencedKey"]; } set { this["ReferencedKey"] = value; } }
			public int Order { get { return (int)this["Order"]; } set { this["Order"] = value; } }
			public int FillFactor { get { return (int)this["FillFactor"]; } set { this["FillFactor"] = value; } }
			public bool Checked { get { return (bool)this["Checked"]; } set { this["Checked"] = value; } }
			public bool Clustered { get { return (bool)this["Clustered"]; } set { this["Clustered"] = value; } }
			public bool ExcludeReplication { get { return (bool)this["ExcludeReplication"]; } set { this["ExcludeReplication"] = value; } }
			public bool IsUpdateCascade { get { return (bool)this["IsUpdateCascade"]; } set { this["IsUpdateCascade"] = value; } }
			public bool IsDeleteCascade { get { return (bool)this["IsDeleteCascade"]; } set { this["IsDeleteCascade"] = value; } }
			public int ID { get { return (int)this["ID"]; } set { this["ID"] = value; } }

			public bool IsObjectOwnerNull() { return IsNull("ObjectOwner"); }
			public bool IsObjectNameNull() { return IsNull("ObjectName"); }
			public bool IsNameNull() { return IsNull("Name"); }
			public bool IsKeyColumnNull() { return IsNull("KeyColumn"); }
			public bool IsReferencedTableOwnerNull() { return IsNull("ReferencedTableOwner"); }
			public bool IsReferencedTableNameNull() { return IsNull("ReferencedTableName"); }
			public bool IsReferencedColumnNull() { return IsNull("ReferencedColumn"); }
			public bool IsReferencedKeyNull() { return IsNull("ReferencedKey"); }
			public bool IsOrderNull() { return IsNull("Order"); }
			public bool IsFillFactorNull() { return IsNull("FillFactor"); }
			public bool IsCheckedNull() { return IsNull("Checked"); }
			public bool IsClusteredNull() { return IsNull("Clustered"); }
			public bool IsExcludeReplicationNull() { return IsNull("ExcludeReplication"); }
			public bool IsIsUpdateCascadeNull() { return IsNull("IsUpdateCascade"); }
			public bool IsIsDeleteCascadeNull() { return IsNull("IsDeleteCascade"); }
			public bool IsIDNull() { return IsNull("ID"); }
		}
	}
}
