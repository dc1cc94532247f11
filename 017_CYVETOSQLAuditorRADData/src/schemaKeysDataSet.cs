/*
 * Strongly typed result set for schemaKeys. Its constructor installs a schemaKeysDataTable whose
 * row-factory overrides produce schemaKeysRow objects, and the schemaKeys property returns that
 * table by casting the Tables entry of the same name.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaKeysDataSet : RadDataSet
	{
		public schemaKeysDataSet() : base(new schemaKeysDataTable()) { }

		/// <summary>
		/// Returns null when no table has this exact name, so the string must stay equal to the
		/// table constructor's.
		/// </summary>
		public schemaKeysDataTable schemaKeys { get { return (schemaKeysDataTable)Tables["schemaKeys"]; } }

		public class schemaKeysDataTable : RadDataTable
		{
			/// <summary>
			/// The spec has sixteen columns, of which only seven have typed properties on
			/// schemaKeysRow.
			/// </summary>
			public schemaKeysDataTable() : base("schemaKeys", "ObjectOwner:String,ObjectName:String,Name:String,KeyColumn:String,ReferencedTableOwner:String,ReferencedTableName:String,ReferencedColumn:String,ReferencedKey:String,Order:Int32,FillFactor:Int32,Checked:Boolean,Clustered:Boolean,ExcludeReplication:Boolean,IsUpdateCascade:Boolean,IsDeleteCascade:Boolean,ID:Int32") { }

			protected override System.Type GetRowType() { return typeof(schemaKeysRow); }
			/// <summary>
			/// DataTable calls this for each row it creates or loads, so rows can be cast to
			/// schemaKeysRow.
			/// </summary>
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new schemaKeysRow(builder); }
		}

		public class schemaKeysRow : DataRow
		{
			internal schemaKeysRow(DataRowBuilder builder) : base(builder) { }

			/// <summary>
			/// Getters cast directly, so DBNull in any of these columns throws InvalidCastException
			/// when read.
			/// </summary>
			public string ObjectOwner { get { return (string)this["ObjectOwner"]; } set { this["ObjectOwner"] = value; } }
			public string ObjectName { get { return (string)this["ObjectName"]; } set { this["ObjectName"] = value; } }
			public string Name { get { return (string)this["Name"]; } set { this["Name"] = value; } }
			public string KeyColumn { get { return (string)this["KeyColumn"]; } set { this["KeyColumn"] = value; } }
			public string ReferencedTableName { get { return (string)this["ReferencedTableName"]; } set { this["ReferencedTableName"] = value; } }
			public string ReferencedColumn { get { return (string)this["ReferencedColumn"]; } set { this["ReferencedColumn"] = value; } }
			public int ID { get { return (int)this["ID"]; } set { this["ID"] = value; } }

		}
	}
}
