/*
 * Describes the settings file as one XMLFile table of eleven typed columns, with a typed row
 * class. A caller gets a row from NewXMLFileRow, sets its properties and passes it to
 * AddXMLFileRow, then reads it back through the indexer. The classes are declared outside any
 * namespace, so code refers to them by their bare names.
 */
using System;
using System.Data;

/// <summary>
/// Typed data set of an sdproj settings file: one XMLFile row with the settings that Settings
/// saves and loads.
/// </summary>
[Serializable]
public class XMLFileSchema : DataSet
{
	public XMLFileSchema()
	{
		DataSetName = "XMLFileSchema";
		Tables.Add(new XMLFileDataTable());
	}

	public XMLFileDataTable XMLFile
	{
		get { return (XMLFileDataTable)Tables["XMLFile"]; }
	}

	public class XMLFileDataTable : DataTable
	{
		public XMLFileDataTable()
			: base("XMLFile")
		{
			Columns.Add("Version", typeof(string));
			Columns.Add("DateUpdated", typeof(DateTime));
			Columns.Add("NewDatabase", typeof(bool));
			Columns.Add("ConnectionString", typeof(string));
			Columns.Add("SQLFilePath", typeof(string));
			Columns.Add("TimeOut", typeof(int));
			Columns.Add("TurnOnMSDE", typeof(bool));
			Columns.Add("Mode", typeof(string));
			Columns.Add("FolderPath", typeof(string));
			Columns.Add("SelectedFile", typeof(string));
			Columns.Add("UpdateVersionTable", typeof(bool));
		}

		public XMLFileRow this[int index]
		{
			get { return (XMLFileRow)Rows[index]; }
		}

		public XMLFileRow NewXMLFileRow()
		{
			return (XMLFileRow)NewRow();
		}

		/// <summary>
		/// Rows.Add throws ArgumentException for a row made by another table or one already in this
		/// table, so pass only a fresh row from NewXMLFileRow, and only once.
		/// </summary>
		public void AddXMLFileRow(XMLFileRow row)
		{
			Rows.Add(row);
		}

		protected override Type GetRowType()
		{
			return typeof(XMLFileRow);
		}

		/// <summary>
		/// Together with GetRowType, this makes NewRow return XMLFileRow objects; the casts in
		/// NewXMLFileRow and the indexer depend on it.
		/// </summary>
		protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
		{
			return new XMLFileRow(builder);
		}
	}

	public class XMLFileRow : DataRow
	{
		internal XMLFileRow(DataRowBuilder builder)
			: base(builder)
		{
		}

		/// <summary>
		/// Getters cast the stored value, so a column left unset holds DBNull and reading it throws
		/// InvalidCastException. For example, a row added with only Version set fails when TimeOut
		/// is read.
		/// </summary>
		public string Version { get { return (string)this["Version"]; } set { this["Version"] = value; } }
		public DateTime DateUpdated { get { return (DateTime)this["DateUpdated"]; } set { this["DateUpdated"] = value; } }
		public bool NewDatabase { get { return (bool)this["NewDatabase"]; } set { this["NewDatabase"] = value; } }
		public string ConnectionString { get { return (string)this["ConnectionString"]; } set { this["ConnectionString"] = value; } }
		public string SQLFilePath { get { return (string)this["SQLFilePath"]; } set { this["SQLFilePath"] = value; } }
		public int TimeOut { get { return (int)this["TimeOut"]; } set { this["TimeOut"] = value; } }
		public bool TurnOnMSDE { get { return (bool)this["TurnOnMSDE"]; } set { this["TurnOnMSDE"] = value; } }
		public string Mode { get { return (string)this["Mode"]; } set { this["Mode"] = value; } }
		public string FolderPath { get { return (string)this["FolderPath"]; } set { this["FolderPath"] = value; } }
		public string SelectedFile { get { return (string)this["SelectedFile"]; } set { this["SelectedFile"] = value; } }
		public bool UpdateVersionTable { get { return (bool)this["UpdateVersionTable"]; } set { this["UpdateVersionTable"] = value; } }
	}
}
