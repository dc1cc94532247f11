using System;
using System.Collections;
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	/// <summary>
	/// Base of the typed DataSets that the services fill and save: one table, named as the adapter's
	/// table mapping names it.
	/// </summary>
	public class RadDataSet : DataSet
	{
		protected RadDataSet(DataTable table)
		{
			DataSetName = GetType().Name;
			Tables.Add(table);
		}
	}

	/// <summary>
	/// A table whose columns are given as "Name:Type" pairs (System type names), with the row
	/// count and enumeration of a typed table.
	/// </summary>
	public class RadDataTable : DataTable, IEnumerable
	{
		public RadDataTable()
		{
		}

		public RadDataTable(string tableName, string columns, params string[] primaryKey) : base(tableName)
		{
			foreach (string column in columns.Split(','))
			{
				string[] nameAndType = column.Split(':');
				Columns.Add(nameAndType[0], Type.GetType("System." + nameAndType[1]));
			}
			if (primaryKey.Length > 0)
				PrimaryKey = Array.ConvertAll(primaryKey, name => Columns[name]);
		}

		public int Count
		{
			get { return Rows.Count; }
		}

		public IEnumerator GetEnumerator()
		{
			return Rows.GetEnumerator();
		}
	}
}
