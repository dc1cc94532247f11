// Stand-in for SQL-DMO's enumerations: the members that part 002 uses.
namespace SQLDMO
{
	public enum SQLDMO_COMP_LEVEL_TYPE { SQLDMOCompLevel_60 = 60, SQLDMOCompLevel_65 = 65, SQLDMOCompLevel_70 = 70, SQLDMOCompLevel_80 = 80 }
	public enum SQLDMO_DEPENDENCY_TYPE { SQLDMODep_Parents = 0, SQLDMODep_Children = 0x40000 }
	public enum SQLDMO_INDEX_TYPE
	{
		SQLDMOIndex_IgnoreDupKey = 1, SQLDMOIndex_Unique = 2, SQLDMOIndex_Clustered = 16, SQLDMOIndex_PadIndex = 256,
		SQLDMOIndex_DRIPrimaryKey = 2048, SQLDMOIndex_DRIUniqueKey = 4096
	}
	/// <summary>
	/// Only the default flag is defined here, while SQL-DMO's script enumeration has many more
	/// option flags.
	/// </summary>
	public enum SQLDMO_SCRIPT_TYPE { SQLDMOScript_Default = 4 }
	public enum SQLDMO_SCRIPT2_TYPE { SQLDMOScript2_Default = 0, SQLDMOScript2_ExtendedProperty = 0x400000 }
	public enum SQLDMO_UDF_TYPE { SQLDMOUDF_Unknown = 0, SQLDMOUDF_Scalar = 1, SQLDMOUDF_Table = 2, SQLDMOUDF_Inline = 3 }
}
