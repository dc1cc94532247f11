/*
 * Holds the script file list as one SQLFiles table whose rows are typed SQLFilesRow objects.
 * AddSQLFilesRow fills a row from its arguments and appends it, and Count and the indexer read
 * rows back in the order they were added.
 */
using System;
using System.Data;

namespace CYVETO.Framework.Data.SqlServer
{
	/// <summary>
	/// Typed data set of the script files that SQLFileFinder lists, one row per file in list order.
	/// </summary>
	[Serializable]
	public class SQLFilesDataSet : DataSet
	{
		public SQLFilesDataSet()
		{
			DataSetName = "SQLFilesDataSet";
			Tables.Add(new SQLFilesDataTable());
		}

		public SQLFilesDataTable SQLFiles
		{
			get { return (SQLFilesDataTable)Tables["SQLFiles"]; }
		}

		public class SQLFilesDataTable : DataTable
		{
			public SQLFilesDataTable()
				: base("SQLFiles")
			{
				Columns.Add("IsEnabled", typeof(bool));
				Columns.Add("FileName", typeof(string));
				Columns.Add("GoStatements", typeof(int));
				Columns.Add("UseTransaction", typeof(bool));
				Columns.Add("Lines", typeof(int));
				Columns.Add("Filesize", typeof(int));
			}

			public int Count
			{
				get { return Rows.Count; }
			}

			public SQLFilesRow this[int index]
			{
				// An index outside 0 to Count - 1 throws IndexOutOfRangeException.
				get { return (SQLFilesRow)Rows[index]; }
			}

			public SQLFilesRow AddSQLFilesRow(bool isEnabled, string fileName, int goStatements, bool useTransaction, int lines, int filesize)
			{
				SQLFilesRow row = (SQLFilesRow)NewRow();
				// The array is matched to columns by position, so its order must stay the same as
				// the Columns.Add calls in the constructor. A column added there needs its value
				// added here at the same place.
				row.ItemArray = new object[] { isEnabled, fileName, goStatements, useTransaction, lines, filesize };
				Rows.Add(row);
				return row;
			}

			protected override Type GetRowType()
			{
				return typeof(SQLFilesRow);
			}

			protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
			{
				return new SQLFilesRow(builder);
			}
		}

		public class SQLFilesRow : DataRow
		{
			internal SQLFilesRow(DataRowBuilder builder)
				: base(builder)
			{
			}

			public bool IsEnabled
			{
				get { return (bool)this["IsEnabled"]; }
				set { this["IsEnabled"] = value; }
			}
		}
	}
}
