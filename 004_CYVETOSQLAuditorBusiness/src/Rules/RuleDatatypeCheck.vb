' Audits the current database's columns for datatypes that can be swapped for another type (a
' configured from/to pair, or bit to smallint plus optional narrowing of smallint, int and bigint
' when existing data fits), stores each finding as a report row, and turns those rows into an
' ALTER script. One class serves several rule ids, and nearly every member branches on strRuleID
' or EnumRuleId. LoadRuleOptions must run first, because it builds the RuleDataTypeCheckOption in
' m_ruleOption that ReportGenerate reads. ScriptGenerate does not rescan datatypes: it takes
' columns and target types from the report table. Option Compare Text makes every string =, <> and
' Select Case here case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports CYVETO.Framework.Configuration
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules
    Partial Public Class RuleDatatypeCheck
        Inherits SQLAuditorRuleBase

        ''' <summary>
        ''' Keys for the per-rule settings passed to RuleOptionsManager; members take the values 0
        ''' to 4 in declaration order, so inserting or reordering members changes which stored
        ''' setting each field reads.
        ''' </summary>
        Private Enum ERuleOptionField
            EnableRules
            CharacterType
            EnableToChangeSmallintToTinyint
            EnableToChangeIntToSmallint
            EnableToChangeBigintToInt
        End Enum


        ''' <summary>
        ''' Comma-separated pair of type names chosen per rule in LoadRuleOptions; it stays empty
        ''' for rules without a pair (such as bit to smallint), and that skips the from/to option
        ''' setup.
        ''' </summary>
        Private m_DataTypeString As String = String.Empty


        'Return True if this rule can generate script
        Public Overrides ReadOnly Property CanGenerateScript() As Boolean
            Get
                ' Matching ignores case because of Option Compare Text; an id listed in neither
                ' Case falls out of the Select and the property returns False, the Boolean
                ' default.
                Select Case strRuleID
                    Case "RuleDatatypeNcharToChar", "RuleDatatypeNvarcharToVarchar", "RuleDataTypeBitToSmallInt", "RuleBitColumnAllowsNull"
                        Return True
                    Case "RuleDatatypeNtextToText"
                        Return False
                End Select
            End Get
        End Property
        Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
            Get
                ' Only the nchar and ntext rules report themselves as unavailable when
                ' unregistered; every other id returns False.
                Select Case strRuleID
                    Case "RuleDatatypeNcharToChar", "RuleDatatypeNtextToText"
                        Return True
                    Case Else
                        Return False
                End Select
            End Get
        End Property

        Public Overrides ReadOnly Property WizardDescription() As String
            Get
                ' Ids not handled by either Case reach the final Return and yield "Error".
                Select Case strRuleID
                    Case "RuleDatatypeNcharToChar", "RuleDatatypeNvarcharToVarchar", "RuleDataTypeBitToSmallInt", "RuleBitColumnAllowsNull"
                        Return "SQL Script"
                    Case "RuleDatatypeNtextToText"
                        Return String.Empty
                End Select
                Return "Error"
            End Get
        End Property

        ''' <summary>
        ''' Walks every column of every table in the current database and adds one report row per
        ''' column to change; the last argument to InsertReportRow is the target type, which
        ''' ScriptGenerate later reads back from the row as its new datatype.
        ''' </summary>
        Public Overrides Function ReportGenerate() As ReportGenerateResult

            Dim strReportText As String

            Dim dataTypeFrom As String

            ' For the bit rule the source type is fixed; every other rule uses FromDataType, which
            ' LoadRuleOptions may have swapped with ToDataType according to the saved setting.
            Select Case strRuleID.ToLower
                Case ERuleID.RuleDatatypeBitToSmallInt.ToString.ToLower

                    dataTypeFrom = "bit"

                Case Else

                    ' DirectCast needs the option object built by LoadRuleOptions; a different
                    ' type throws InvalidCastException.
                    dataTypeFrom = DirectCast(RuleOption, RuleDataTypeCheckOption).FromDataType

            End Select

            Dim col As SQLSchemaColumn
            Dim db As SQLSchemaDatabase
            Dim tbl As SQLSchemaTable
            Dim InsertRecord As Boolean

            Dim op As RuleDataTypeCheckOption

            Dim dataTypeFromAlt As String
            Dim dataTypeToAlt As String

            db = CYVETOGeneral.SQLServerCurr.Databases.Current

            op = MyRuleOption

            ' Placeholders are owner, table, column, old type and new type, e.g. "Change
            ' [dbo].[Orders].[Flag] from bit to smallint".
            strReportText = "Change [{0}].[{1}].[{2}] from {3} to {4}"

            'Cycle the tables
            For Each tbl In db.Tables

                'Cycle the columns
                For Each col In tbl.Columns

                    'Create reports for rules
                    If EnumRuleId = ERuleID.RuleDatatypeBitToSmallInt Then

                        ' Reset for each column so a column that matches no branch cannot be
                        ' reported with the previous column's flag or types.
                        InsertRecord = False
                        dataTypeFromAlt = String.Empty
                        dataTypeToAlt = String.Empty

                        'Set InsertRecord flag to true if col is of the type required to identify 
                        If col.Datatype.ToLower = dataTypeFrom.ToLower Then

                            ' bit columns are reported unconditionally, without any check of their
                            ' data.
                            InsertRecord = True
                            dataTypeFromAlt = "bit"
                            dataTypeToAlt = "smallint"

                        ElseIf Me.MyRuleOption.EnableToChangeSmallintToTinyint = True AndAlso col.Datatype.ToLower = "smallint" Then
                            ' Range 0 to 255 (2^8 - 1); CheckDataOutOfRange returns False only
                            ' when the table has rows and none fall outside, so empty tables are
                            ' not reported.
                            InsertRecord = (Me.CheckDataOutOfRange(tbl, col.Name, 0, Math.Pow(2, 8) - 1) = False)
                            dataTypeFromAlt = "smallint"
                            dataTypeToAlt = "tinyint"

                        ElseIf (Me.MyRuleOption.EnableToChangeIntToSmallint = True AndAlso col.Datatype.ToLower = "int") Or col.Datatype.ToLower = "integer" Then
                            ' Range -32768 to 32767, from -(2^15) to 2^15 - 1.
                            InsertRecord = (Me.CheckDataOutOfRange(tbl, col.Name, -1 * Math.Pow(2, 15), Math.Pow(2, 15) - 1) = False)
                            dataTypeFromAlt = "int"
                            dataTypeToAlt = "smallint"

                        ElseIf Me.MyRuleOption.EnableToChangeBigintToInt = True AndAlso col.Datatype.ToLower = "bigint" Then
                            ' Range -2147483648 to 2147483647, from -(2^31) to 2^31 - 1.
                            InsertRecord = (Me.CheckDataOutOfRange(tbl, col.Name, -1 * Math.Pow(2, 31), Math.Pow(2, 31) - 1) = False)
                            dataTypeFromAlt = "bigint"
                            dataTypeToAlt = "int"

                        End If

                        ' The summary shows the pair chosen by the branch above, so one rule can
                        ' report bit, smallint, int and bigint columns, each with its own target
                        ' type.
                        If InsertRecord Then

                            'Insert report record
                            Me.InsertReportRow( _
                            tbl.ID, _
                            col.Name, _
                            String.Format(strReportText, tbl.Owner, tbl.Name, col.Name, dataTypeFromAlt, dataTypeToAlt), _
                            tbl.Name, _
                            dataTypeToAlt)

                        End If

                    Else

                        'Set Insert Flag if col is of the correct Datatype
                        If col.Datatype.ToLower = dataTypeFrom.ToLower Then

                            'Insert report record
                            Me.InsertReportRow( _
                               tbl.ID, _
                               col.Name, _
                               String.Format(strReportText, tbl.Owner, tbl.Name, col.Name, op.FromDataType, op.ToDataType), _
                               tbl.Name, _
                               op.ToDataType)

                        End If

                    End If

                Next

            Next

        End Function

        ''' <summary>
        ''' Builds the change script from the report rows. Per table it drops constraints once, then
        ''' drops each changed column's relations, indexes and defaults, alters the column,
        ''' recreates its defaults, and finally recreates the table's constraints and indexes.
        ''' Relations are restored only after every table is done.
        ''' </summary>
        Public Overrides Function ScriptGenerate() As String

            'Change mouse pointer to hourglass mode
            Cursor.Current = Cursors.WaitCursor

            Dim dataTypeFrom As String
            Dim dataTypeTo As String

            ' These values are only starting values; each column found in the report overwrites
            ' both below.
            If EnumRuleId = ERuleID.RuleDatatypeBitToSmallInt Then

                dataTypeFrom = "bit"
                dataTypeTo = "smallint"

            Else

                dataTypeFrom = DirectCast(RuleOption, RuleDataTypeCheckOption).FromDataType
                dataTypeTo = DirectCast(RuleOption, RuleDataTypeCheckOption).ToDataType

            End If

            ' The script builder collects header, statements, print messages and footer, and its
            ' ToString is the method's result.
            Dim sqlScript As SQLScript = Me.GetSQLScriptBuilder
            Dim db As SQLSchemaDatabase
            Dim tbl As SQLSchemaTable
            Dim col As SQLSchemaColumn
            Dim relation As SQLSchemaRelation
            ' Relation names are never cleared, so a relation shared by two changed tables is
            ' dropped once and restored once at the end.
            Dim hshRelationsDroppedAlready As Hashtable
            Dim idx As SQLSchemaIndex
            ' Index names are cleared for each table, so each table recreates only the indexes it
            ' dropped.
            Dim hshIndexesDroppedAlready As Hashtable
            Dim objConstraint As SQLSchemaConstraint
            ' Constraint names are also cleared per table and drive the constraint re-creation
            ' after that table's columns.
            Dim hshConstraintsDroppedAlready As Hashtable
            Dim objDefault As SQLSchemaDefault

            db = CYVETOGeneral.SQLServerCurr.Databases.Current
            hshRelationsDroppedAlready = New Hashtable
            hshIndexesDroppedAlready = New Hashtable
            hshConstraintsDroppedAlready = New Hashtable

            ' RuleTitle and ScriptActionDescription come from SetTitle, so the header reflects the
            ' loaded options.
            sqlScript.AppendHeader(Me.RuleTitle, Me.ScriptActionDescription, Nothing, True)

            ' Only columns present in this report table are scripted; an empty table produces just
            ' header and footer.
            Dim dt As CYVETO.SQLAuditor.RAD.Data.tblReportDataSet.tblReportDataTable = GetReportTable()

            ' For ntext the output is a printed listing, not ALTER statements. Example: longest
            ' name 10 and longest summary 50 give a name width of 12 and a rule of 62 dashes.
            If EnumRuleId = ERuleID.RuleDatatypeNtextToText Then
                'generate report instead for only list
                Dim maxNameLength As Integer = 0
                Dim maxSummaryLength As Integer = 0

                For Each objRow As CYVETO.SQLAuditor.RAD.Data.tblReportDataSet.tblReportRow In dt
                    If objRow.Name.Length > maxNameLength Then
                        maxNameLength = objRow.Name.Length
                    End If
                    If objRow.Summary.Length > maxSummaryLength Then
                        maxSummaryLength = objRow.Summary.Length
                    End If
                Next
                maxNameLength = maxNameLength + 2
                ' Doubled braces escape the format, so a width of 12 yields "{0,-12}{1,-44}";
                ' padding never truncates, so longer values push the next column right.
                Dim strRowSchema As String = String.Format("{{0,-{0}}}{{1,-44}}", maxNameLength)

                Dim totalLength As Integer = maxNameLength + maxSummaryLength

                sqlScript.AppendPrintStatement(String.Format(strRowSchema, "Column Name", "Description"))
                ' PadLeft on a one-character dash produces totalLength dashes, which is at least 2
                ' because of the +2 above.
                sqlScript.AppendPrintStatement("-".PadLeft(totalLength, "-"c))
                Dim rowCount As Integer = 0
                For Each objRow As CYVETO.SQLAuditor.RAD.Data.tblReportDataSet.tblReportRow In dt
                    sqlScript.AppendPrintStatement(String.Format(strRowSchema, objRow.Name, objRow.Summary))
                Next
                sqlScript.AppendPrintStatement("-".PadLeft(totalLength, "-"c))
                sqlScript.AppendPrintStatement(String.Format("Total {0} records", dt.Rows.Count))
                ' The listing path returns here without a footer.
                Return sqlScript.ToString
            End If

            'Cycle the tables
            For Each tbl In db.Tables

                ' Clearing here keeps the index and constraint re-creation at the end of each
                ' table scoped to that table.
                hshIndexesDroppedAlready.Clear()
                hshConstraintsDroppedAlready.Clear()

                ' Stays True until the first reported column of this table writes the table header
                ' and drops the constraints, so both happen once per table.
                Dim isTableHeaderAdded As Boolean = True

                'Cycle the columns
                For Each col In tbl.Columns

                    ' Scans the whole report table for each column; names compare
                    ' case-insensitively, and if several rows match, the last one sets the types.
                    Dim createScript As Boolean = False
                    For Each objRow As CYVETO.SQLAuditor.RAD.Data.tblReportDataSet.tblReportRow In dt
                        If objRow.ParentName.ToLower = tbl.Name.ToLower AndAlso objRow.Name.ToLower = col.Name.ToLower Then
                            ' The current type is kept so it can be put back on the schema object
                            ' after the ALTER is scripted.
                            dataTypeFrom = col.Datatype
                            dataTypeTo = objRow.ObjectName
                            createScript = True
                        End If
                    Next

                    If createScript Then

                        ' Constraints are dropped for the whole table before its first altered
                        ' column, not per column.
                        If isTableHeaderAdded Then
                            isTableHeaderAdded = False
                            sqlScript.AppendComment("Table: [" & tbl.Name & "]")
                            sqlScript.AppendPrintStatement("Table: [" & tbl.Name & "]")

                            'Drop Constraints due to SQL 7
                            '-----------------------------
                            If tbl.Constraints.Count > 0 Then


                                'Inform the user which table's constraints are being dropped
                                sqlScript.AppendComment("Dropping Constraints for Table [" & tbl.Name & "]")

                                'Cycle the constraints on the table, dropping them before making 
                                'changes to the column structure, and then re-creating them at the end of this process 
                                For Each objConstraint In tbl.Constraints

                                    ' Hashtable.Add throws on a duplicate key, so the Contains
                                    ' check is what lets a constraint be met twice.
                                    If hshConstraintsDroppedAlready.Contains(objConstraint.ConstraintName) Then Continue For
                                    sqlScript.AppendPrintStatement("Dropping Constraint [" & objConstraint.ConstraintName & "]")

                                    sqlScript.Append(objConstraint.Script(SQLScriptType.Drop))
                                    hshConstraintsDroppedAlready.Add(objConstraint.ConstraintName, objConstraint)
                                Next
                            End If
                        End If

                        'Remove the relationships
                        '------------------------

                        'Cycle the relationships on the column, dropping the relationship before making changes to the column structure,
                        'and then re-creating them at the end of this process 
                        For Each relation In col.ParentRelations

                            ' A relation reached through both a parent and a child column is
                            ' dropped once because of this check.
                            If hshRelationsDroppedAlready.Contains(relation.Name) Then Continue For
                            'Inform the user which relationship is being modified
                            sqlScript.AppendPrintStatement("Dropping " & relation.GetRelationshipDescription(relation))

                            sqlScript.Append(relation.Script(SQLScriptType.Drop))
                            hshRelationsDroppedAlready.Add(relation.Name, relation)
                        Next

                        ' Same handling for relations where this column is on the child side.
                        For Each relation In col.ChildRelations

                            If hshRelationsDroppedAlready.Contains(relation.Name) Then Continue For
                            'Inform the user which relationship is being modified
                            sqlScript.AppendPrintStatement("Dropping " & relation.GetRelationshipDescription(relation))

                            sqlScript.Append(relation.Script(SQLScriptType.Drop))
                            hshRelationsDroppedAlready.Add(relation.Name, relation)
                        Next

                        'Drop Indexes before changing the column
                        '-------------------------------------------------------------------------
                        For Each idx In col.Indexes
                            ' Dropped indexes are collected by name and recreated after all of
                            ' this table's columns are altered.
                            If hshIndexesDroppedAlready.Contains(idx.Name) Then Continue For
                            sqlScript.AppendPrintStatement("Dropping Index/Constraint [" & idx.Name & "] on column [" & col.Name & "]")
                            sqlScript.Append(idx.Script(SQLScriptType.Drop))
                            hshIndexesDroppedAlready.Add(idx.Name, idx)
                        Next

                        'Drop Defaults before changing the column
                        '-------------------------------------------------------------------------
                        For Each objDefault In col.Defaults
                            ' Defaults are not tracked in a hashtable; they are dropped and
                            ' recreated around each column's ALTER.
                            sqlScript.AppendPrintStatement("Dropping Default [" & objDefault.Name & "] on column [" & col.Name & "]")
                            sqlScript.Append(objDefault.Script(SQLScriptType.Drop))
                        Next

                        'Add the code necessary to change the column datatype
                        sqlScript.AppendPrintStatement("Changing datatype of column [" & col.Name & "] in table [" & tbl.Name & "]")
                        'we first change the data type to the new one, and then allow to change back to the original
                        'this is for rules ignore dependencies check on nvarchar/nchar columns
                        col.Datatype = dataTypeTo
                        ' Script(Alter) reads col.Datatype, so the target type must be set before
                        ' this call.
                        sqlScript.Append(col.Script(SQLScriptType.Alter))
                        ' Restoring the original type keeps the in-memory schema as loaded; the
                        ' bit check just below depends on it still reading "bit".
                        col.Datatype = dataTypeFrom

                        ' Only former bit columns get this data update; smallint, int and bigint
                        ' narrowing under the same rule gets none.
                        If EnumRuleId = ERuleID.RuleDatatypeBitToSmallInt AndAlso col.Datatype.ToLower = "bit" Then
                            sqlScript.Append("UPDATE [" & col.ObjectOwner & "].[" & col.ObjectName & "] SET [" & col.Name & "] = -1 WHERE [" & col.Name & "] = 1")
                            sqlScript.AppendNewLine()
                        End If
                        'Re-create Defaults that were removed during the changes
                        '-------------------------------------------------------
                        For Each objDefault In col.Defaults
                            ' Defaults are recreated right after their own column changes, before
                            ' the table's constraints and indexes.
                            sqlScript.AppendPrintStatement("Recreating Default [" & objDefault.Name & "]")
                            sqlScript.Append(objDefault.Script(SQLScriptType.Create))
                        Next
                    End If
                Next

                ' Runs only if this table had a reported column and constraints, after all of its
                ' columns are altered.
                If hshConstraintsDroppedAlready.Count > 0 Then

                    'Re-create Constraints that were removed during the changes
                    '-------------------------------------------------------
                    For Each objConstraint In hshConstraintsDroppedAlready.Values
                        sqlScript.AppendPrintStatement("Recreating Constraint [" & objConstraint.ConstraintName & "]")
                        sqlScript.Append(objConstraint.Script(SQLScriptType.Create))
                    Next
                End If

                ' Indexes come back last for the table, after constraints.
                If hshIndexesDroppedAlready.Count > 0 Then

                    'Re-create Indexes that were removed during the changes
                    '-------------------------------------------------------
                    For Each idx In hshIndexesDroppedAlready.Values
                        sqlScript.AppendPrintStatement("Recreating Index/Constraint [" & idx.Name & "]")
                        sqlScript.Append(idx.Script(SQLScriptType.Create))
                    Next
                End If

            Next

            'Recreate relationships
            '-----------------------
            If hshRelationsDroppedAlready.Count > 0 Then

                ' Relations are restored after every table is altered, since one relation can span
                ' two changed tables.
                sqlScript.AppendComment("Restore Relationships")

                For Each relation In hshRelationsDroppedAlready.Values
                    sqlScript.AppendPrintStatement("Restoring " & relation.GetRelationshipDescription(relation))
                    ' IgnoreDataIntegrityOnCreate is passed so the relation script is built in
                    ' that mode when restoring.
                    sqlScript.Append(relation.Script(SQLScriptType.Create, SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate))
                Next

            End If

            ' The footer closes the script only on the ALTER path; the ntext listing returned
            ' earlier.
            sqlScript.AppendFooter()

            'Set return value
            '----------------
            Return sqlScript.ToString
        End Function

        ''' <summary>
        ''' Returns True when the column cannot be narrowed: some value lies outside [min, max], or
        ''' the table's RowCount is 0. Example for 0 to 255: "select count(*) from [dbo].[T] where
        ''' [C]&lt;0 or [C]&gt;255". NULL values satisfy neither comparison and are not counted.
        ''' </summary>
        Private Function CheckDataOutOfRange( _
            ByVal table As SQLSchemaTable, _
            ByVal col As String, _
            ByVal min As Double, _
            ByVal max As Double) As Boolean

            Dim val As Object
            Dim sql As String
            sql = String.Format( _
                "select count(*) from [{0}].[{1}] where [{2}]<{3} or [{2}]>{4}", _
                table.Owner, table.Name, col, min, max)

            val = ExecuteScalarOnCurrentSQLServer(sql)

            ' A null scalar, or a count of 0, falls through to the RowCount test.
            If (Not val Is Nothing) AndAlso Convert.ToInt32(val) > 0 Then
                Return True
            Else
                ' RowCount comes from the schema object, not from this query, so an empty table is
                ' treated as out of range and never reported.
                If table.RowCount > 0 Then
                    Return False
                Else
                    'table is empty, return true 
                    Return True
                End If
            End If

        End Function

        ''' <summary>
        ''' Always False: this rule has no wizard (see also WizardDescription).
        ''' </summary>
        Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Marking the tables stale makes IsRefreshRequired return True after the script has been
        ''' run.
        ''' </summary>
        Public Overrides Sub ScriptHasBeenRun()
            Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
            db.Tables.IsSchemaCurrent = False
        End Sub

        ''' <summary>
        ''' A refresh is needed unless both the database and its table list are marked current.
        ''' </summary>
        Public Overrides Function IsRefreshRequired() As Boolean
            Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
            If db.IsSchemaCurrent AndAlso db.Tables.IsSchemaCurrent Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' Exposes the comma-separated pair chosen in LoadRuleOptions, or an empty string for rules
        ''' without one.
        ''' </summary>
        Public ReadOnly Property DataTypeString() As String
            Get
                Return m_DataTypeString
            End Get
        End Property

        ''' <summary>
        ''' DirectCast of Nothing gives Nothing, so this is Nothing until LoadRuleOptions has run.
        ''' </summary>
        Public ReadOnly Property MyRuleOption() As RuleDataTypeCheckOption
            Get
                Return DirectCast(m_ruleOption, RuleDataTypeCheckOption)
            End Get
        End Property

#Region "Rule Options"

        ''' <summary>
        ''' Enum.Parse ignores case here and throws ArgumentException if RuleID is not an ERuleID
        ''' name. The method replaces m_ruleOption with a new object on each call.
        ''' </summary>
        Public Overrides Function LoadRuleOptions() As Boolean
            Dim parsedRuleId As ERuleID = [Enum].Parse(GetType(ERuleID), RuleID, True)

            ' Load default options
            '---------------------

            If parsedRuleId = ERuleID.RuleDatatypeNcharToChar Then
                m_DataTypeString = RuleDataTypeCheck_NCharToChar

            ElseIf parsedRuleId = ERuleID.RuleDatatypeNvarcharToVarchar Then
                m_DataTypeString = RuleDataTypeCheck_NVarcharToVarchar

            ElseIf parsedRuleId = ERuleID.RuleDatatypeNtextToText Then
                m_DataTypeString = RuleDataTypeCheck_NTextToText
            Else
                m_DataTypeString = String.Empty
            End If

            ' Create rule option for other options
            '-------------------------------------

            m_ruleOption = New RuleDataTypeCheckOption

            With DirectCast(m_ruleOption, RuleDataTypeCheckOption)
                .EnumRuleID = parsedRuleId

                ' Create datatype options
                '-------------------------
                If m_DataTypeString <> String.Empty Then
                    ' The saved string picks the direction. For a pair "X,Y" with saved "Y", the
                    ' index is 1, so From becomes "Y" and To becomes pair((1+1) Mod 2), which is
                    ' "X".
                    Dim pair() As String = m_DataTypeString.Split(","c)
                    Dim SavedValue As String = RuleOptionsManager.GetRuleOptionString(parsedRuleId)
                    Dim tmpIdx As Integer = StringHelper.Indexof(pair, SavedValue)
                    ' A negative index (saved value not in the pair) falls back to the pair's own
                    ' order.
                    If tmpIdx >= 0 Then
                        .FromDataType = SavedValue
                        .ToDataType = pair((tmpIdx + 1) Mod 2)
                    Else
                        .FromDataType = pair(0)
                        .ToDataType = pair(1)
                    End If

                    ' The default values always keep the pair's original order, whatever direction
                    ' is saved; ResetRuleOptions restores from them.
                    .FromDataType_DefaultValue = pair(0)
                    .ToDataType_DefaultValue = pair(1)

                    .EnabledRules = RuleOptionsManager.GetRuleOptionBoolean(parsedRuleId, ERuleOptionField.EnableRules, True)
                    ' Stored codes map 1 (or lower) to English, 2 to Unicode and 3 to customize,
                    ' mirroring SaveRuleOptions.
                    .IsEnglishCharacterSelected = (RuleOptionsManager.GetRuleOptionInteger(parsedRuleId, ERuleOptionField.CharacterType) <= 1)
                    .IsUnicodeCharacterSelected = (RuleOptionsManager.GetRuleOptionInteger(parsedRuleId, ERuleOptionField.CharacterType) = 2)
                    .IsCustomizeCharacterSelected = (RuleOptionsManager.GetRuleOptionInteger(parsedRuleId, ERuleOptionField.CharacterType) = 3)

                    Me.SetTitle(DirectCast(m_ruleOption, RuleDataTypeCheckOption))

                End If

                ' The bit rule has no pair, so the block above is skipped; the defaults are
                ' smallint→tinyint off and int→smallint and bigint→int on.
                If EnumRuleId = ERuleID.RuleDatatypeBitToSmallInt Then
                    'Bit -> Smallint is always enabled
                    .EnableToChangeBitToSmallint = True
                    .EnableToChangeSmallintToTinyint = RuleOptionsManager.GetRuleOptionBoolean(parsedRuleId, ERuleOptionField.EnableToChangeSmallintToTinyint, False)
                    .EnableToChangeIntToSmallint = RuleOptionsManager.GetRuleOptionBoolean(parsedRuleId, ERuleOptionField.EnableToChangeIntToSmallint, True)
                    .EnableToChangeBigintToInt = RuleOptionsManager.GetRuleOptionBoolean(parsedRuleId, ERuleOptionField.EnableToChangeBigintToInt, True)

                    Me.SetTitle(DirectCast(m_ruleOption, RuleDataTypeCheckOption))
                End If
            End With
        End Function

        ''' <summary>
        ''' Returns True when nothing was loaded. FromDataType is stored as the rule's string
        ''' option, and LoadRuleOptions reads it back to choose the direction.
        ''' </summary>
        Public Overrides Function SaveRuleOptions() As Boolean
            If m_ruleOption Is Nothing Then
                Return True
            End If

            Dim op As RuleDataTypeCheckOption = DirectCast(m_ruleOption, RuleDataTypeCheckOption)

            If Not m_ruleOption Is Nothing Then
                RuleOptionsManager.SetRuleOptionValue(op.EnumRuleID, op.FromDataType)
                RuleOptionsManager.SetRuleOptionValue(op.EnumRuleID, ERuleOptionField.EnableRules, op.EnabledRules)

                ' Customize takes priority over Unicode, and anything else is saved as English
                ' (1).
                Dim characterType As Integer = 1
                If op.IsCustomizeCharacterSelected Then
                    characterType = 3
                ElseIf op.IsUnicodeCharacterSelected Then
                    characterType = 2
                Else
                    characterType = 1
                End If
                RuleOptionsManager.SetRuleOptionValue(op.EnumRuleID, ERuleOptionField.CharacterType, characterType)

                Me.SetTitle(op)

            End If

            ' Only the three narrowing flags are persisted; the bit flag is not saved and is
            ' forced True.
            If EnumRuleId = ERuleID.RuleDatatypeBitToSmallInt Then
                'Bit -> Smallint is always enabled
                op.EnableToChangeBitToSmallint = True
                RuleOptionsManager.SetRuleOptionValue(EnumRuleId, ERuleOptionField.EnableToChangeSmallintToTinyint, Me.MyRuleOption.EnableToChangeSmallintToTinyint)
                RuleOptionsManager.SetRuleOptionValue(EnumRuleId, ERuleOptionField.EnableToChangeIntToSmallint, Me.MyRuleOption.EnableToChangeIntToSmallint)
                RuleOptionsManager.SetRuleOptionValue(EnumRuleId, ERuleOptionField.EnableToChangeBigintToInt, Me.MyRuleOption.EnableToChangeBigintToInt)
                Me.SetTitle(op)
            End If
        End Function

        ''' <summary>
        ''' Builds RuleTitle and ScriptActionDescription from the options. Example: bit rule,
        ''' OrderIndex 7, int and bigint enabled gives "07. Columns - Consistency for fields, check
        ''' they are [Smallint/Smallint/Int] instead of [Bit/Int/Bigint](where possible)" followed
        ''' by a space and the suffix.
        ''' </summary>
        Private Sub SetTitle(ByVal opt As RuleDataTypeCheckOption)
            Dim fromType As String
            Dim toType As String

            With opt
                fromType = .FromDataType
                toType = .ToDataType

                Dim hasOtherOptions As Boolean = False
                ' The bit rule ignores From/To and builds slash-joined lists instead, one entry
                ' per enabled conversion, in a fixed order.
                If EnumRuleId = ERuleID.RuleDatatypeBitToSmallInt Then
                    fromType = "Bit"
                    toType = "Smallint"

                    If .EnableToChangeSmallintToTinyint Then
                        fromType &= "/Smallint"
                        toType &= "/Tinyint"
                        hasOtherOptions = True
                    End If
                    If .EnableToChangeIntToSmallint Then
                        fromType &= "/Int"
                        toType &= "/Smallint"
                        hasOtherOptions = True
                    End If
                    If .EnableToChangeBigintToInt Then
                        fromType &= "/Bigint"
                        toType &= "/Int"
                        hasOtherOptions = True
                    End If
                End If

                ' PadLeft gives two-digit numbering (7 → "07"); the "(where possible)" note
                ' appears only when a narrowing option is on.
                RuleTitle = String.Format("{0}. Columns - Consistency for fields, check they are [{1}] instead of [{2}]{4} {3}", _
                            OrderIndex.ToString.PadLeft(2, "0"c), toType, fromType, _
                            RuleTitleConfigureInToolsSuffix, IIf(hasOtherOptions, "(where possible)", String.Empty))

                ' The ntext rule's description points to a manual change, matching its
                ' listing-only script.
                If EnumRuleId = ERuleID.RuleDatatypeNtextToText Then
                    ScriptActionDescription = String.Format("SQL Auditor lists the {0} Data Type columns, please change these columns to {1} Data Type in SQL Server Enterprise Manager", fromType, toType)
                Else
                    ScriptActionDescription = String.Format("Run this script to change the datatype of {0} columns to {1}", fromType, toType)
                End If
            End With
        End Sub

        ''' <summary>
        ''' Reloads the stored options, then overwrites them in memory with defaults; nothing is
        ''' stored until SaveRuleOptions runs. The narrowing defaults match those LoadRuleOptions
        ''' uses.
        ''' </summary>
        Private Shadows Sub ResetRuleOptions()
            LoadRuleOptions()

            MyRuleOption.EnabledRules = True
            MyRuleOption.IsEnglishCharacterSelected = True
            MyRuleOption.FromDataType = MyRuleOption.FromDataType_DefaultValue
            MyRuleOption.ToDataType = MyRuleOption.ToDataType_DefaultValue

            MyRuleOption.EnableToChangeBigintToInt = True
            MyRuleOption.EnableToChangeBitToSmallint = True
            MyRuleOption.EnableToChangeIntToSmallint = True
            MyRuleOption.EnableToChangeSmallintToTinyint = False
        End Sub

#End Region

    End Class
End Namespace
