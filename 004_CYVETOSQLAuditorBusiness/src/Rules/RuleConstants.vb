''' <summary>
''' Purpose:	The texts and names that the rules share: script warnings, option names and defaults.
''' </summary>
Public Module RuleConstants

	Public Const WARNING1 As String = "** Renaming an object does not change the code that uses it: check each reference first (sp_depends)."
	Public Const WARNING2 As String = "** Objects that refer to a renamed object by name (views, procedures, triggers, applications) must be changed too."
	Public Const PRIMARYKEY_WARNING As String = "** Columns in a primary key cannot allow nulls; they are left unchanged."
	Public Const TEXTCOLUMN_WARNING As String = "** Each changed column is dropped and re-added with its data, so text and ntext columns move to the end of the table."
	Public Const FOREIGNKEY_WARNING As String = "** Relationships on a changed column are dropped before the change and created again afterwards."
	Public Const FILLFACTOR_WARNING As String = "** Relationships on the columns of each index are dropped before the index is rebuilt and created again afterwards."

	Public Const TIMESTAMP_COLUMN_NAME As String = "TimestampColumnName"
	Public Const TIMESTAMP_COLUMN_NAME_DEFAULT As String = "CYVETOTimestamp"
	''' <summary>
	''' {0} is a String.Format placeholder for the table count, so a count of 3 gives "Timestamp
	''' column added to 3 table(s)."; the NOTABLE texts have no placeholder.
	''' </summary>
	Public Const TIMESTAMPSCRIPT_MANYTABLES As String = "Timestamp column added to {0} table(s)."
	Public Const TIMESTAMPSCRIPT_NOTABLE As String = "Every table already has a timestamp column."
	Public Const LastModified_COLUMN_NAME_DEFAULT As String = "DateUpdated"
	''' <summary>
	''' This follows the same {0} pattern as the timestamp message, with the count formatted in the
	''' same way.
	''' </summary>
	Public Const LastModifiedSCRIPT_MANYTABLES As String = "Last modified column added to {0} table(s)."
	Public Const LastModifiedSCRIPT_NOTABLE As String = "Every table already has a last modified column."

	Public Const RuleTitleConfigureInToolsSuffix As String = "(configure in Tools>Options)"
	Public Const _defaultValue_primaryKeySuffix As String = "ID"
	''' <summary>
	''' Each value holds two type names separated by a comma, with the Unicode type first, as in
	''' "nchar,char".
	''' </summary>
	Public Const RuleDataTypeCheck_NCharToChar As String = "nchar,char"
	Public Const RuleDataTypeCheck_NVarcharToVarchar As String = "nvarchar,varchar"
	Public Const RuleDataTypeCheck_NTextToText As String = "ntext,text"

	''' <summary>The stored forms of tab, LF and CR in a saved character list.</summary>
	Public Const Chr9 As String = "Chr(9)"
	''' <summary>
	''' These are the literal texts "Chr(9)", "Chr(10)" and "Chr(13)", six or seven characters long,
	''' not the control characters themselves.
	''' </summary>
	Public Const Chr10 As String = "Chr(10)"
	Public Const Chr13 As String = "Chr(13)"

	''' <summary>The largest row, in bytes, that fits on a SQL Server data page.</summary>
	Public Const SQLSERVER_MAXROWSIZE As Integer = 8060

End Module
