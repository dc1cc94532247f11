// Stand-in for SQL-DMO's schema objects (tables, views, procedures, functions, triggers, defaults,
// rules, columns, indexes, keys, checks, user types), read from the catalog through SqlClient. Scripts
// are the objects' own text from syscomments, or CREATE statements built from the catalog.
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;

namespace SQLDMO
{
	public abstract class SchemaObject : DmoObject
	{
		public int ID { get { return I("ID"); } }
		public string Owner { get { return S("Owner"); } }
		public DateTime CreateDate { get { return (DateTime)Row["CreateDate"]; } }
		public bool SystemObject { get { return B("SystemObject"); } }

		internal string QualifiedName { get { return "[" + Owner + "].[" + Name + "]"; } }

		internal virtual string ScriptText() { return Catalog.Text(Cs, ID) + Environment.NewLine + "GO" + Environment.NewLine; }

		// Parents: the objects this one uses; children: the objects that use it (sysdepends).
		public QueryResults EnumDependencies(SQLDMO_DEPENDENCY_TYPE DependencyType = SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Parents)
		{
			// SQL-DMO follows the dependency chain past the first level unless
			// SQLDMODep_FirstLevelOnly is set, and it numbers the levels in oSequence. This stub
			// returns only direct dependencies from sysdepends, each with oSequence 1. It also
			// treats any value other than exactly SQLDMODep_Children, combined flags included, as
			// parents.
			string join = DependencyType == SQLDMO_DEPENDENCY_TYPE.SQLDMODep_Children ? "o.id = d.id WHERE d.depid = @p0" : "o.id = d.depid WHERE d.id = @p0";
			return new QueryResults(Catalog.Query(Cs, "SELECT DISTINCT " + Catalog.DmoType + " AS oType, o.name AS oObjName, " +
				"USER_NAME(o.uid) AS oOwner, 1 AS oSequence FROM sysdepends d JOIN sysobjects o ON " + join, ID));
		}

		internal DmoCollection<T> Children<T>(string xtype) where T : DmoObject, new()
		{
			return Catalog.Load<T>(Cs, Catalog.Objects + "o.xtype = '" + xtype + "' AND o.parent_obj = @p0 ORDER BY o.name", ID);
		}

		internal DmoCollection<Column2> LoadColumns()
		{
			return Catalog.Load<Column2>(Cs,
				"SELECT c.name AS Name, TYPE_NAME(c.xusertype) AS Datatype, " +
				"CASE WHEN c.length > 0 AND TYPE_NAME(c.xtype) IN ('nchar', 'nvarchar') THEN c.length / 2 ELSE c.length END AS Length, " +
				"c.xprec AS NumericPrecision, c.xscale AS NumericScale, c.isnullable AS AllowNulls, c.collation AS Collation, " +
				"COLUMNPROPERTY(c.id, c.name, 'IsIdentity') AS [Identity], COLUMNPROPERTY(c.id, c.name, 'IsRowGuidCol') AS IsRowGuidCol, " +
				"IDENT_SEED(QUOTENAME(USER_NAME(o.uid)) + '.' + QUOTENAME(o.name)) AS IdentitySeed, " +
				"IDENT_INCR(QUOTENAME(USER_NAME(o.uid)) + '.' + QUOTENAME(o.name)) AS IdentityIncrement, " +
				"(SELECT TOP 1 text FROM syscomments WHERE id = c.id AND number = c.colid AND c.iscomputed = 1) AS ComputedText, " +
				"r.name AS [Rule], USER_NAME(r.uid) AS RuleOwner, d.name AS DefaultName, USER_NAME(d.uid) AS DefaultOwner, " +
				"OBJECTPROPERTY(d.id, 'IsDefaultCnst') AS IsDRIDefault, (SELECT TOP 1 text FROM syscomments WHERE id = d.id ORDER BY colid) AS DefaultText, " +
				"CASE WHEN EXISTS (SELECT * FROM sysobjects k JOIN sysindexes i ON i.id = k.parent_obj AND i.name = k.name " +
				"JOIN sysindexkeys x ON x.id = i.id AND x.indid = i.indid WHERE k.parent_obj = c.id AND k.xtype = 'PK' AND x.colid = c.colid) " +
				"THEN 1 ELSE 0 END AS InPrimaryKey " +
				"FROM syscolumns c JOIN sysobjects o ON o.id = c.id LEFT JOIN sysobjects r ON r.id = c.domain " +
				"LEFT JOIN sysobjects d ON d.id = c.cdefault WHERE c.id = @p0 AND c.number = 0 ORDER BY c.colid", ID);
		}

		internal DmoCollection<Index2> LoadIndexes()
		{
			DmoCollection<Index2> indexes = Catalog.Load<Index2>(Cs,
				"SELECT i.indid AS IndexID, i.name AS Name, i.OrigFillFactor AS [FillFactor], FILEGROUP_NAME(i.groupid) AS FileGroup, i.used * 8 AS SpaceUsed, " +
				"INDEXPROPERTY(i.id, i.name, 'IsClustered') * 16 + INDEXPROPERTY(i.id, i.name, 'IsUnique') * 2 + INDEXPROPERTY(i.id, i.name, 'IsPadIndex') * 256 " +
				"+ (i.status & 1) + ISNULL(OBJECTPROPERTY(k.id, 'IsPrimaryKey'), 0) * 2048 + ISNULL(OBJECTPROPERTY(k.id, 'IsUniqueCnst'), 0) * 4096 AS Type, " +
				"ISNULL(INDEXPROPERTY(i.id, i.name, 'IsStatistics'), 0) | ISNULL(INDEXPROPERTY(i.id, i.name, 'IsAutoStatistics'), 0) " +
				"| ISNULL(INDEXPROPERTY(i.id, i.name, 'IsHypothetical'), 0) AS StatisticsIndex, " +
				"CASE WHEN i.status & 16777216 <> 0 THEN 1 ELSE 0 END AS NoRecompute, " +
				"CASE WHEN EXISTS (SELECT * FROM sysindexkeys x JOIN syscolumns c ON c.id = x.id AND c.colid = x.colid " +
				"WHERE x.id = i.id AND x.indid = i.indid AND c.iscomputed = 1) THEN 1 ELSE 0 END AS IsOnComputed " +
				"FROM sysindexes i LEFT JOIN sysobjects k ON k.parent_obj = i.id AND k.name = i.name AND k.xtype IN ('PK', 'UQ') " +
				"WHERE i.id = @p0 AND i.indid BETWEEN 1 AND 254 ORDER BY i.indid", ID);
			foreach (Index2 index in indexes) index.Parent = this;
			return indexes;
		}

		private DmoCollection<Column2> columns;
		internal DmoCollection<Column2> CachedColumns { get { return columns ?? (columns = LoadColumns()); } }
	}

	public class Table : SchemaObject
	{
		public int Rows { get { return I("Rows"); } }
		public int DataSpaceUsed { get { return I("DataSpaceUsed"); } }

		public DmoCollection<Column2> Columns { get { return LoadColumns(); } }
		public DmoCollection<Index2> Indexes { get { return LoadIndexes(); } }
		public DmoCollection<Check> Checks { get { return Children<Check>("C"); } }
		public DmoCollection<Trigger2> Triggers { get { return Children<Trigger2>("TR"); } }

		/// <summary>
		/// SQL-DMO's Keys holds the table's primary, unique and foreign keys, each with a Type.
		/// Here only foreign keys from sysreferences are loaded, and Key has no Type.
		/// </summary>
		public DmoCollection<Key> Keys
		{
			get
			{
				return Catalog.Load<Key>(Cs,
					"SELECT f.id AS ID, f.name AS Name, 1 - OBJECTPROPERTY(f.id, 'CnstIsDisabled') AS Checked, " +
					"OBJECTPROPERTY(f.id, 'CnstIsNotRepl') AS ExcludeReplication, 0 AS Clustered, 0 AS [FillFactor], " +
					"'[' + USER_NAME(t.uid) + '].[' + t.name + ']' AS ReferencedTable, ri.name AS ReferencedKey, " +
					"'[' + USER_NAME(p.uid) + '].[' + p.name + ']' AS TableName, 0 AS IndexID " +
					"FROM sysreferences r JOIN sysobjects f ON f.id = r.constid JOIN sysobjects t ON t.id = r.rkeyid " +
					"JOIN sysobjects p ON p.id = r.fkeyid LEFT JOIN sysindexes ri ON ri.id = r.rkeyid AND ri.indid = r.rkeyindid " +
					"WHERE r.fkeyid = @p0 ORDER BY f.name", ID);
			}
		}

		// The primary key, built from the index that carries it.
		public Key PrimaryKey
		{
			get
			{
				DmoCollection<Key> keys = Catalog.Load<Key>(Cs,
					"SELECT k.id AS ID, k.name AS Name, 1 AS Checked, 0 AS ExcludeReplication, INDEXPROPERTY(i.id, i.name, 'IsClustered') AS Clustered, " +
					"i.OrigFillFactor AS [FillFactor], '' AS ReferencedTable, '' AS ReferencedKey, @p1 AS TableName, i.indid AS IndexID " +
					"FROM sysobjects k JOIN sysindexes i ON i.id = k.parent_obj AND i.name = k.name WHERE k.parent_obj = @p0 AND k.xtype = 'PK'", ID, QualifiedName);
				return keys.Count == 0 ? null : keys.Item(1);
			}
		}

		public QueryResults EnumReferencingKeys()
		{
			return new QueryResults(Catalog.Query(Cs, "SELECT f.name AS KeyName, USER_NAME(t.uid) AS TableOwner, t.name AS TableName " +
				"FROM sysreferences r JOIN sysobjects f ON f.id = r.constid JOIN sysobjects t ON t.id = r.fkeyid WHERE r.rkeyid = @p0", ID));
		}

		internal override string ScriptText()
		{
			StringBuilder script = new StringBuilder("CREATE TABLE " + QualifiedName + " (" + Environment.NewLine);
			string separator = string.Empty;
			foreach (Column column in Columns)
			{
				script.Append(separator + "\t[" + column.Name + "] " + column.TypeText());
				if (column.ComputedText.Length > 0) script.Append(" AS " + column.ComputedText);
				if (column.Identity) script.Append(" IDENTITY (" + column.IdentitySeed + ", " + column.IdentityIncrement + ")");
				if (column.DRIDefault.Text.Length > 0) script.Append(" CONSTRAINT [" + column.DRIDefault.Name + "] DEFAULT " + column.DRIDefault.Text);
				script.Append(column.AllowNulls ? " NULL" : " NOT NULL");
				separator = "," + Environment.NewLine;
			}
			return script + Environment.NewLine + ")" + Environment.NewLine + "GO" + Environment.NewLine;
		}

		/// <summary>
		/// SQL-DMO shapes the script by the ScriptType and Script2Type flags, uses NewName as the
		/// object's name in the script, and also writes the script to ScriptFilePath when one is
		/// given. This stub ignores all four arguments and returns the CREATE TABLE text from
		/// ScriptText.
		/// </summary>
		public string Script(SQLDMO_SCRIPT_TYPE ScriptType = SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, object ScriptFilePath = null,
			object NewName = null, SQLDMO_SCRIPT2_TYPE Script2Type = SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_Default)
		{
			return ScriptText();
		}
	}

	public class Table2 : Table { }

	// An object whose script is its own text: views, procedures, functions, triggers, defaults, rules.
	public abstract class TextObject : SchemaObject
	{
		/// <summary>
		/// As with Table.Script, the flags and file path are ignored here. The result is the
		/// object's syscomments text followed by GO, and no file is written.
		/// </summary>
		public string Script(SQLDMO_SCRIPT_TYPE ScriptType = SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, object ScriptFilePath = null,
			SQLDMO_SCRIPT2_TYPE Script2Type = SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_Default)
		{
			return ScriptText();
		}

		public string Text { get { return Catalog.Text(Cs, ID); } }
	}

	public class View : TextObject
	{
		public DmoCollection<Index2> Indexes { get { return LoadIndexes(); } }
		public DmoCollection<Trigger2> Triggers { get { return Children<Trigger2>("TR"); } }
		public DmoCollection<Column2> ListColumns() { return LoadColumns(); }
	}

	public class View2 : View { }

	public class StoredProcedure : TextObject
	{
		public bool Startup { get { return B("Startup"); } }
		public bool Encrypted { get { return B("Encrypted"); } }

		// Name, type, length, position, output flag.
		public QueryResults EnumParameters()
		{
			return new QueryResults(Catalog.Query(Cs,
				"SELECT PARAMETER_NAME AS Name, DATA_TYPE AS Type, ISNULL(CHARACTER_MAXIMUM_LENGTH, ISNULL(NUMERIC_PRECISION, 0)) AS Length, " +
				"ORDINAL_POSITION AS Position, CASE WHEN PARAMETER_MODE = 'IN' THEN 0 ELSE 1 END AS IsOutput " +
				"FROM INFORMATION_SCHEMA.PARAMETERS WHERE SPECIFIC_SCHEMA = @p0 AND SPECIFIC_NAME = @p1 AND IS_RESULT = 'NO' ORDER BY ORDINAL_POSITION",
				Owner, Name));
		}
	}

	public class StoredProcedure2 : StoredProcedure { }

	public class UserDefinedFunction : StoredProcedure
	{
		public bool IsDeterministic { get { return B("IsDeterministic"); } }
		public bool IsSchemaBound { get { return B("IsSchemaBound"); } }

		public SQLDMO_UDF_TYPE Type
		{
			get
			{
				switch (S("XType").Trim())
				{
					case "FN": return SQLDMO_UDF_TYPE.SQLDMOUDF_Scalar;
					case "IF": return SQLDMO_UDF_TYPE.SQLDMOUDF_Inline;
					case "TF": return SQLDMO_UDF_TYPE.SQLDMOUDF_Table;
				}
				return SQLDMO_UDF_TYPE.SQLDMOUDF_Unknown;
			}
		}

		// The return value (empty name) of a scalar function, or the columns of a table function.
		public QueryResults EnumOutputs()
		{
			return new QueryResults(Catalog.Query(Cs,
				"SELECT PARAMETER_NAME AS Name, DATA_TYPE AS Type, ISNULL(CHARACTER_MAXIMUM_LENGTH, 0) AS Length, ORDINAL_POSITION AS Position " +
				"FROM INFORMATION_SCHEMA.PARAMETERS WHERE SPECIFIC_SCHEMA = @p0 AND SPECIFIC_NAME = @p1 AND IS_RESULT = 'YES' " +
				"UNION ALL SELECT COLUMN_NAME, DATA_TYPE, ISNULL(CHARACTER_MAXIMUM_LENGTH, 0), ORDINAL_POSITION " +
				"FROM INFORMATION_SCHEMA.ROUTINE_COLUMNS WHERE TABLE_SCHEMA = @p0 AND TABLE_NAME = @p1", Owner, Name));
		}
	}

	public class Trigger : TextObject
	{
		// Insert 1, update 2, delete 4.
		public int Type { get { return I("TriggerType"); } }
		public bool AfterTrigger { get { return B("AfterTrigger"); } }
	}

	public class Trigger2 : Trigger { }

	public class Default : TextObject { }
	public class Default2 : Default { }
	public class Rule : TextObject { }
	public class Rule2 : Rule { }

	public class Check : TextObject
	{
		public bool Checked { get { return B("Checked"); } }
		public bool ExcludeReplication { get { return B("ExcludeReplication"); } }
	}

	public class DRIDefault
	{
		internal DRIDefault(string name, string text) { Name = name; Text = text; }
		public string Name { get; private set; }
		public string Text { get; private set; }
	}

	public class Column : DmoObject
	{
		public string Datatype { get { return S("Datatype"); } }
		public int Length { get { return I("Length"); } }
		public int NumericPrecision { get { return I("NumericPrecision"); } }
		public int NumericScale { get { return I("NumericScale"); } }
		public bool AllowNulls { get { return B("AllowNulls"); } }
		public bool Identity { get { return B("Identity"); } }
		public int IdentitySeed { get { return I("IdentitySeed"); } }
		public int IdentityIncrement { get { return I("IdentityIncrement"); } }
		public bool IsRowGuidCol { get { return B("IsRowGuidCol"); } }
		public string ComputedText { get { return S("ComputedText"); } }
		public string Rule { get { return S("Rule"); } }
		public string RuleOwner { get { return S("RuleOwner"); } }
		public string Collation { get { return S("Collation"); } }
		public bool InPrimaryKey { get { return B("InPrimaryKey"); } }

		// A bound default object; a default constraint is DRIDefault instead.
		public string Default { get { return B("IsDRIDefault") ? string.Empty : S("DefaultName"); } }
		public string DefaultOwner { get { return B("IsDRIDefault") ? string.Empty : S("DefaultOwner"); } }
		public DRIDefault DRIDefault
		{
			get { return B("IsDRIDefault") ? new DRIDefault(S("DefaultName"), S("DefaultText")) : new DRIDefault(string.Empty, string.Empty); }
		}

		internal string TypeText()
		{
			switch (Datatype)
			{
				case "char": case "varchar": case "nchar": case "nvarchar": case "binary": case "varbinary":
					return "[" + Datatype + "] (" + (Length == -1 ? "max" : Length.ToString()) + ")";
				case "decimal": case "numeric":
					return "[" + Datatype + "] (" + NumericPrecision + ", " + NumericScale + ")";
			}
			return "[" + Datatype + "]";
		}
	}

	public class Column2 : Column { }

	public class Index : DmoObject
	{
		internal SchemaObject Parent;

		public SQLDMO_INDEX_TYPE Type { get { return (SQLDMO_INDEX_TYPE)I("Type"); } }
		public int FillFactor { get { return I("FillFactor"); } }
		public string FileGroup { get { return S("FileGroup"); } }
		public int SpaceUsed { get { return I("SpaceUsed"); } }
		public bool StatisticsIndex { get { return B("StatisticsIndex"); } }
		public bool NoRecompute { get { return B("NoRecompute"); } }
		public bool IsOnComputed { get { return B("IsOnComputed"); } }

		private DataTable Keys()
		{
			return Catalog.Query(Cs, "SELECT c.name, INDEXKEY_PROPERTY(x.id, x.indid, x.keyno, 'IsDescending') FROM sysindexkeys x " +
				"JOIN syscolumns c ON c.id = x.id AND c.colid = x.colid WHERE x.id = @p0 AND x.indid = @p1 ORDER BY x.keyno", Parent.ID, I("IndexID"));
		}

		public IEnumerable<Column2> ListIndexedColumns()
		{
			List<Column2> columns = new List<Column2>();
			foreach (DataRow key in Keys().Rows) columns.Add(Parent.CachedColumns.Item((string)key[0]));
			return columns;
		}

		public bool GetIndexedColumnDESC(string ColumnName)
		{
			foreach (DataRow key in Keys().Rows)
				if (string.Equals((string)key[0], ColumnName, StringComparison.OrdinalIgnoreCase)) return Convert.ToInt32(key[1]) == 1;
			return false;
		}

		/// <summary>
		/// The arguments are ignored here as well: nothing is written to ScriptFilePath, and the
		/// flags do not change the statement.
		/// </summary>
		public string Script(SQLDMO_SCRIPT_TYPE ScriptType = SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, object ScriptFilePath = null,
			SQLDMO_SCRIPT2_TYPE Script2Type = SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_Default)
		{
			StringBuilder columns = new StringBuilder();
			foreach (DataRow key in Keys().Rows)
				columns.Append((columns.Length > 0 ? ", [" : "[") + key[0] + "]" + (Convert.ToInt32(key[1]) == 1 ? " DESC" : string.Empty));
			return "CREATE " + ((Type & SQLDMO_INDEX_TYPE.SQLDMOIndex_Unique) != 0 ? "UNIQUE " : string.Empty) +
				((Type & SQLDMO_INDEX_TYPE.SQLDMOIndex_Clustered) != 0 ? "CLUSTERED" : "NONCLUSTERED") + " INDEX [" + Name + "] ON " +
				Parent.QualifiedName + " (" + columns + ")" + Environment.NewLine + "GO" + Environment.NewLine;
		}
	}

	public class Index2 : Index { }

	// A foreign key (Table.Keys) or the primary key (Table.PrimaryKey).
	public class Key : DmoObject
	{
		public bool Checked { get { return B("Checked"); } }
		public bool Clustered { get { return B("Clustered"); } }
		public int FillFactor { get { return I("FillFactor"); } }
		public bool ExcludeReplication { get { return B("ExcludeReplication"); } }
		public string ReferencedTable { get { return S("ReferencedTable"); } }
		public string ReferencedKey { get { return S("ReferencedKey"); } }

		private Names keyColumns, referencedColumns;

		private void LoadColumns()
		{
			List<string> keys = new List<string>(), referenced = new List<string>();
			DataTable rows = I("IndexID") == 0
				? Catalog.Query(Cs, "SELECT fc.name, rc.name FROM sysforeignkeys k JOIN syscolumns fc ON fc.id = k.fkeyid AND fc.colid = k.fkey " +
					"JOIN syscolumns rc ON rc.id = k.rkeyid AND rc.colid = k.rkey WHERE k.constid = @p0 ORDER BY k.keyno", I("ID"))
				: Catalog.Query(Cs, "SELECT c.name, NULL FROM sysobjects k JOIN sysindexkeys x ON x.id = k.parent_obj AND x.indid = @p1 " +
					"JOIN syscolumns c ON c.id = x.id AND c.colid = x.colid WHERE k.id = @p0 ORDER BY x.keyno", I("ID"), I("IndexID"));
			foreach (DataRow row in rows.Rows)
			{
				keys.Add((string)row[0]);
				if (row[1] != DBNull.Value) referenced.Add((string)row[1]);
			}
			keyColumns = new Names(keys);
			referencedColumns = new Names(referenced);
		}

		public Names KeyColumns { get { if (keyColumns == null) LoadColumns(); return keyColumns; } }
		public Names ReferencedColumns { get { if (referencedColumns == null) LoadColumns(); return referencedColumns; } }

		/// <summary>
		/// The flags and ScriptFilePath are ignored, unlike in SQL-DMO; the ALTER TABLE statement
		/// is returned only as a string.
		/// </summary>
		public string Script(SQLDMO_SCRIPT_TYPE ScriptType = SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, object ScriptFilePath = null,
			SQLDMO_SCRIPT2_TYPE Script2Type = SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_Default)
		{
			string keys = "[" + string.Join("], [", new List<string>(Cast(KeyColumns)).ToArray()) + "]";
			string body = I("IndexID") == 0
				? "FOREIGN KEY (" + keys + ") REFERENCES " + ReferencedTable + " ([" + string.Join("], [", new List<string>(Cast(ReferencedColumns)).ToArray()) + "])"
				: "PRIMARY KEY " + (Clustered ? "CLUSTERED" : "NONCLUSTERED") + " (" + keys + ")";
			return "ALTER TABLE " + S("TableName") + " ADD CONSTRAINT [" + Name + "] " + body + Environment.NewLine + "GO" + Environment.NewLine;
		}

		private static IEnumerable<string> Cast(Names names) { foreach (string name in names) yield return name; }
	}

	public class UserDefinedDatatype : DmoObject
	{
		public string Owner { get { return S("Owner"); } }
		public bool AllowNulls { get { return B("AllowNulls"); } }
		public bool AllowIdentity { get { return B("AllowIdentity"); } }
		public string BaseType { get { return S("BaseType"); } }
		public int Length { get { return I("Length"); } }
		public int NumericPrecision { get { return I("NumericPrecision"); } }
		public int NumericScale { get { return I("NumericScale"); } }
		public string Rule { get { return S("Rule"); } }
		public string RuleOwner { get { return S("RuleOwner"); } }
		public string Default { get { return S("Default"); } }
		public string DefaultOwner { get { return S("DefaultOwner"); } }

		/// <summary>
		/// All arguments are ignored, unlike in SQL-DMO; only the sp_addtype call is returned, and
		/// no file is written.
		/// </summary>
		public string Script(SQLDMO_SCRIPT_TYPE ScriptType = SQLDMO_SCRIPT_TYPE.SQLDMOScript_Default, object ScriptFilePath = null,
			SQLDMO_SCRIPT2_TYPE Script2Type = SQLDMO_SCRIPT2_TYPE.SQLDMOScript2_Default)
		{
			return "EXEC sp_addtype N'" + Name + "', N'" + BaseType + "(" + Length + ")', N'" + (AllowNulls ? "null" : "not null") + "'" +
				Environment.NewLine + "GO" + Environment.NewLine;
		}
	}

	public class UserDefinedDatatype2 : UserDefinedDatatype { }
}
