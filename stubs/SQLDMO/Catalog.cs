// Stand-in for SQL-DMO: the base of its objects and collections, filled from the SQL Server catalog
// (sysobjects, syscolumns, sysindexes, syscomments...) through SqlClient.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Runtime.InteropServices;
using System.Text;

namespace SQLDMO
{
	internal static class Catalog
	{
		internal static DataTable Query(string connectionString, string sql, params object[] values)
		{
			using (SqlConnection connection = new SqlConnection(connectionString))
			using (SqlCommand command = new SqlCommand(sql, connection))
			{
				for (int i = 0; i < values.Length; i++) command.Parameters.AddWithValue("@p" + i, values[i]);
				DataTable table = new DataTable();
				new SqlDataAdapter(command).Fill(table);
				return table;
			}
		}

		// The text an object was created with, joined from its syscomments rows.
		internal static string Text(string connectionString, object id)
		{
			StringBuilder text = new StringBuilder();
			foreach (DataRow row in Query(connectionString, "SELECT text FROM syscomments WHERE id = @p0 ORDER BY colid", id).Rows)
				text.Append(row[0]);
			return text.ToString();
		}

		internal static DmoCollection<T> Load<T>(string connectionString, string sql, params object[] values) where T : DmoObject, new()
		{
			List<T> items = new List<T>();
			foreach (DataRow row in Query(connectionString, sql, values).Rows)
			{
				T item = new T();
				item.Cs = connectionString;
				item.Row = row;
				items.Add(item);
			}
			return new DmoCollection<T>(items);
		}

		internal const string Objects =
			"SELECT o.id AS ID, o.name AS Name, USER_NAME(o.uid) AS Owner, o.crdate AS CreateDate, o.xtype AS XType, " +
			"OBJECTPROPERTY(o.id, 'IsMSShipped') AS SystemObject, " +
			"(SELECT MAX(rows) FROM sysindexes WHERE id = o.id AND indid < 2) AS [Rows], " +
			"(SELECT SUM(dpages) * 8 FROM sysindexes WHERE id = o.id AND indid < 2) AS DataSpaceUsed, " +
			"OBJECTPROPERTY(o.id, 'ExecIsStartup') AS Startup, " +
			"(SELECT MAX(CAST(encrypted AS int)) FROM syscomments WHERE id = o.id) AS Encrypted, " +
			"OBJECTPROPERTY(o.id, 'IsDeterministic') AS IsDeterministic, OBJECTPROPERTY(o.id, 'IsSchemaBound') AS IsSchemaBound, " +
			"OBJECTPROPERTY(o.id, 'ExecIsInsertTrigger') + 2 * OBJECTPROPERTY(o.id, 'ExecIsUpdateTrigger') + 4 * OBJECTPROPERTY(o.id, 'ExecIsDeleteTrigger') AS TriggerType, " +
			"OBJECTPROPERTY(o.id, 'ExecIsAfterTrigger') AS AfterTrigger, " +
			"1 - OBJECTPROPERTY(o.id, 'CnstIsDisabled') AS Checked, OBJECTPROPERTY(o.id, 'CnstIsNotRepl') AS ExcludeReplication " +
			"FROM sysobjects o WHERE ";

		// SQL-DMO's object type codes, from sysobjects.xtype.
		internal const string DmoType =
			"CASE RTRIM(o.xtype) WHEN 'FN' THEN 1 WHEN 'IF' THEN 1 WHEN 'TF' THEN 1 WHEN 'S' THEN 2 WHEN 'V' THEN 4 WHEN 'U' THEN 8 " +
			"WHEN 'P' THEN 16 WHEN 'D' THEN 64 WHEN 'R' THEN 128 WHEN 'TR' THEN 256 ELSE 0 END";
	}

	public abstract class DmoObject
	{
		internal string Cs;
		internal DataRow Row;

		internal string S(string column) { return Row[column] == DBNull.Value ? string.Empty : Convert.ToString(Row[column]); }
		internal int I(string column) { return Row[column] == DBNull.Value ? 0 : Convert.ToInt32(Row[column]); }
		internal bool B(string column) { return I(column) != 0; }

		public string Name { get { return S("Name"); } }
	}

	/// <summary>
	/// SQL-DMO collections also offer Add, Remove, Refresh and ItemByID; this one is a read-only
	/// list, fixed when Catalog.Load fills it.
	/// </summary>
	public class DmoCollection<T> : IEnumerable<T> where T : DmoObject
	{
		private readonly List<T> items;

		internal DmoCollection(List<T> items) { this.items = items; }

		public int Count { get { return items.Count; } }

		// By 1-based position or by name, as in SQL-DMO.
		public T Item(object index)
		{
			if (index is string)
			{
				foreach (T item in items)
					if (string.Equals(item.Name, (string)index, StringComparison.OrdinalIgnoreCase)) return item;
				throw new COMException("No " + typeof(T).Name + " named '" + index + "'.");
			}
			return items[Convert.ToInt32(index) - 1];
		}

		public IEnumerator<T> GetEnumerator() { return items.GetEnumerator(); }
		IEnumerator IEnumerable.GetEnumerator() { return items.GetEnumerator(); }
	}

	// A list of names (key columns, referenced columns), 1-based.
	public class Names : IEnumerable
	{
		private readonly List<string> items;

		internal Names(List<string> items) { this.items = items; }

		public int Count { get { return items.Count; } }
		public string Item(int index) { return items[index - 1]; }
		public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
	}

	// Rows of one or more result sets; rows and columns count from 1.
	public class QueryResults
	{
		private readonly DataTable[] sets;
		private int current = 1;

		internal QueryResults(params DataTable[] sets) { this.sets = sets; }

		public int ResultSets { get { return sets.Length; } }
		public int CurrentResultSet { get { return current; } set { current = value; } }
		public int Rows { get { return sets[current - 1].Rows.Count; } }
		public string ColumnName(int column) { return sets[current - 1].Columns[column - 1].ColumnName; }
		public string GetColumnString(int row, int column) { return Convert.ToString(sets[current - 1].Rows[row - 1][column - 1]); }
		public int GetColumnLong(int row, int column)
		{
			object value = sets[current - 1].Rows[row - 1][column - 1];
			return value == DBNull.Value ? 0 : Convert.ToInt32(value);
		}
	}
}
