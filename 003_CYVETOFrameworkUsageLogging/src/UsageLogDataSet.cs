/*
 * Defines an in-memory table of usage log records, with typed rows over it. The constructor adds
 * the single SSWSQLDeploy table, and the SSWSQLDeploy property casts it back. The table's
 * row-factory overrides make every NewRow an SSWSQLDeployRow. The order of use is
 * NewSSWSQLDeployRow, then set the properties, then AddSSWSQLDeployRow.
 */
using System;
using System.Data;

namespace CYVETO.Framework.UsageLogging
{
	/// <summary>
	/// Typed data set of the usage log rows that a database deployment sends through Logger. LogID
	/// is the auto-increment key, which Logger leaves out when it sends the rows.
	/// </summary>
	[Serializable]
	public class UsageLogDataSet : DataSet
	{
		public UsageLogDataSet()
		{
			DataSetName = "UsageLogDataSet";
			// The table name given in the table's constructor must match the "SSWSQLDeploy" key
			// the property looks up; if the two differ, that lookup returns null.
			Tables.Add(new SSWSQLDeployDataTable());
		}

		public SSWSQLDeployDataTable SSWSQLDeploy
		{
			get { return (SSWSQLDeployDataTable)Tables["SSWSQLDeploy"]; }
		}

		public class SSWSQLDeployDataTable : DataTable
		{
			public SSWSQLDeployDataTable()
				: base("SSWSQLDeploy")
			{
				DataColumn logID = Columns.Add("LogID", typeof(int));
				// With the default seed of 0 and step of 1, new rows in an empty table get LogID
				// 0, 1, 2 and so on without the caller setting it.
				logID.AutoIncrement = true;
				Columns.Add("UserName", typeof(string));
				Columns.Add("DateCreated", typeof(DateTime));
				Columns.Add("ProductName", typeof(string));
				Columns.Add("Version", typeof(string));
				Columns.Add("DatabaseName", typeof(string));
				Columns.Add("NumberOfFiles", typeof(int));
				Columns.Add("TimeTaken", typeof(DateTime));
				Columns.Add("IsRunSucceeded", typeof(bool));
				Columns.Add("RunMode", typeof(string));
				Columns.Add("IsTrial", typeof(bool));
			}

			public SSWSQLDeployRow NewSSWSQLDeployRow()
			{
				return (SSWSQLDeployRow)NewRow();
			}

			public void AddSSWSQLDeployRow(SSWSQLDeployRow row)
			{
				Rows.Add(row);
			}

			protected override Type GetRowType()
			{
				return typeof(SSWSQLDeployRow);
			}

			/// <summary>
			/// Together with GetRowType, this makes NewRow build SSWSQLDeployRow objects; without
			/// it, the cast in NewSSWSQLDeployRow would throw InvalidCastException.
			/// </summary>
			protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
			{
				return new SSWSQLDeployRow(builder);
			}
		}

		public class SSWSQLDeployRow : DataRow
		{
			internal SSWSQLDeployRow(DataRowBuilder builder)
				: base(builder)
			{
			}

			/// <summary>
			/// Each getter casts the stored value, so reading a column that was never set throws
			/// InvalidCastException, because that column holds DBNull. For example, a new row read
			/// through UserName before it is assigned throws. Set every column before reading it
			/// back.
			/// </summary>
			public int LogID { get { return (int)this["LogID"]; } set { this["LogID"] = value; } }
			public string UserName { get { return (string)this["UserName"]; } set { this["UserName"] = value; } }
			public DateTime DateCreated { get { return (DateTime)this["DateCreated"]; } set { this["DateCreated"] = value; } }
			public string ProductName { get { return (string)this["ProductName"]; } set { this["ProductName"] = value; } }
			public string Version { get { return (string)this["Version"]; } set { this["Version"] = value; } }
			public string DatabaseName { get { return (string)this["DatabaseName"]; } set { this["DatabaseName"] = value; } }
			public int NumberOfFiles { get { return (int)this["NumberOfFiles"]; } set { this["NumberOfFiles"] = value; } }
			public DateTime TimeTaken { get { return (DateTime)this["TimeTaken"]; } set { this["TimeTaken"] = value; } }
			public bool IsRunSucceeded { get { return (bool)this["IsRunSucceeded"]; } set { this["IsRunSucceeded"] = value; } }
			public string RunMode { get { return (string)this["RunMode"]; } set { this["RunMode"] = value; } }
			public bool IsTrial { get { return (bool)this["IsTrial"]; } set { this["IsTrial"] = value; } }
		}
	}
}
