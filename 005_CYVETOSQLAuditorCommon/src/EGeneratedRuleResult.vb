''' <summary>
''' Kinds of generated rule result. Script is an alias equal to SQL (0).
''' </summary>
Public Enum EGeneratedRuleResult
  SQL = 0
  Wizard = 1
  Information = 2
  Report = 3
  ScriptWithoutBackup = 4
  Script = SQL
End Enum
