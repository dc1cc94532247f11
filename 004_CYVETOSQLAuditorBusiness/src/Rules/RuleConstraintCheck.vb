Option Compare Text
Option Strict Off
Option Explicit On 

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema
Imports System.Windows.Forms
Imports CYVETO.SQLAuditor.Business.Data

Namespace Rules

    ''' <summary>
    ''' The purpose of this module is to define, generate the Report, and generate the SQL Script for the
    ''' Constraint Check rules within the Risk Category Data Dictionary
    ''' </summary>
    ''' <remarks></remarks>
    Public Class RuleConstraintCheck
        Inherits SQLAuditorRuleBase

        ''' <summary>
        ''' True makes this rule offer ScriptGenerate output alongside its report.
        ''' </summary>
        Public Overrides ReadOnly Property CanGenerateScript() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' The rule stays available whatever the registration state.
        ''' </summary>
        Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property WizardDescription() As String
            Get
                Return "SQL Script"
            End Get
        End Property

        ''' <summary>
        ''' Walks every column of every table in the current database and keeps those whose type
        ''' fits the rule in strRuleID. It writes one report row for each column that ends with a
        ''' non-empty description. A count is returned only in unit tests; otherwise the result is
        ''' Nothing.
        ''' </summary>
        Public Overrides Function ReportGenerate() As ReportGenerateResult

            Dim strTypeCriteria As String

            Dim objCol As SQLSchemaColumn

            Dim objConstraint As SQLSchemaConstraint
            Dim objTable As SQLSchemaTable
            Dim objDB As SQLSchemaDatabase
            Dim objIdx As SQLSchemaIndex

            Dim strTempConstraint As String
            Dim strViolationDesc As String
            Dim lngTempConstraintIdx As Integer
            Dim blnFoundCheckConstraints As Boolean

            Cursor.Current = Cursors.WaitCursor

            objDB = SQLServerCurr.Databases.Current

            'If columns defined as bit with null allows are included
            Select Case strRuleID
                ' strRuleID selects both the type list and the checks below. A rule ID not listed
                ' leaves strTypeCriteria Nothing, and InStr on Nothing returns 0, so no column is
                ' examined.
                Case "RuleBitColumnAllowsNull"
                    strTypeCriteria = "bit"
                Case "RuleCharNoNullAllowEmptyString"
                    strTypeCriteria = "char, nchar, varchar, nvarchar"
                Case "RuleCharAllowNullNoEmptyString"
                    strTypeCriteria = "char, nchar, varchar, nvarchar"
                Case "RuleCharNoEmptyStringCheckConstraint"
                    strTypeCriteria = "char, nchar, varchar, nvarchar"
            End Select

            ' The type test below is a case-insensitive substring search in the comma-separated
            ' list. For example, InStr("char, nchar, varchar, nvarchar", "varchar") returns 14.
            ' text and ntext are not in the list, so the report never looks at them.
            For Each objTable In objDB.Tables
                ' Iterate through the columns of each table
                For Each objCol In objTable.Columns

                    ' Checking for columns with data types that match the selected rule
                    If InStr(strTypeCriteria, objCol.Datatype, CompareMethod.Text) > 0 Then
                        ' Reset for each matching column so that skipColumn never writes a
                        ' previous column's description again.
                        strViolationDesc = ""
                        Select Case strRuleID
                            '************************************************************
                            ' Found that the rule did not apply to MS Access Databases
                            ' They use yes/no for a bit whereas this is a disaster for SQL Server
                            ' Would generate a bit column For Yes/No fields and have a NULL constraint.
                            '************************************************************
                            Case "RuleBitColumnAllowsNull"
                                ' Only generate this violation IF the Rule selected is for the 
                                ' RuleBitColumnAllowsNull AND the column does not allow nulls
                                If objCol.IsAllow_Nulls Then
                                    ' Every bit column that allows NULL is reported.
                                    strViolationDesc = "Column [" & objCol.Name & "](" & objCol.Datatype & ") allows NULL values"
                                End If

                                '************************************************************
                                ' case RuleCharNoNullAllowEmptyString:
                                ' don't consider tables with no primary keys
                                '************************************************************
                            Case "RuleCharNoNullAllowEmptyString"
                                ' Only generate this violation IF the rule selected is for the 
                                ' RuleCharNoNullAllowEmptyString 
                                ' AND column does not have a corresponding CHECK constraint equivalent

                                ' Following statement should find equiv. constraint even if ([colname]<>'' or <>'')
                                ' skip if this is a known table that we have an exception for
                                If objTable.Name = "EmployeeNotes" Then GoTo skipColumn

                                ' Key columns, unique columns and any column in a relation jump to
                                ' skipColumn with an empty description, so they never produce a
                                ' row.
                                For Each objIdx In objCol.Indexes
                                    If objIdx.IsPrimaryKey _
                                        Or objIdx.IsUniqueConstraint Then
                                        GoTo skipColumn
                                    End If
                                Next

                                If objCol.ChildRelations.Count > 0 _
                                                                Or objCol.ParentRelations.Count > 0 Then

                                    GoTo skipColumn

                                End If


                                For Each objConstraint In objCol.Constraints

                                    ' Turns "[Code] <> ''" into "[Code]<>''" so the search below
                                    ' finds either spacing. For example, "([Code] <> '')" becomes
                                    ' "([Code]<>'')" and the search returns 1.
                                    strTempConstraint = objConstraint.Text.Replace(" <> ''", "<>''")

                                    lngTempConstraintIdx = strTempConstraint.IndexOf("[" & objCol.Name & "]<>''")

                                    ' For this rule a row is written only when such a check
                                    ' exists, reading "Column [Code] does not allow empty
                                    ' strings". Exit For keeps that phrase to one copy.
                                    If lngTempConstraintIdx > 0 Then
                                        ' Desc has already been started, is this the first violation
                                        If strViolationDesc = String.Empty Then
                                            strViolationDesc = "Column [" & objCol.Name & "] does not allow empty strings"
                                        Else
                                            strViolationDesc &= " and does not allow empty strings"
                                        End If
                                        Exit For
                                    End If
                                Next
                                GoTo skipColumn

                                '************************************************************
                                ' case RuleCharAllowNullNoEmptyString:
                                ' don't consider tables with no primary keys
                                '************************************************************
                            Case "RuleCharAllowNullNoEmptyString"
                                ' Only generate this violation IF the rule selected is for the RuleCharAllowNullNoEmptyString 
                                ' and the column
                                ' has a corresponding CHECK constraint



                                If objTable.Name.ToLower = "employeenotes" Then
                                    GoTo skipColumn
                                End If

                                ' Don't assume there is a CHECK constraint for the primary key
                                ' skip if a primary key column
                                For Each objIdx In objCol.Indexes
                                    If objIdx.IsPrimaryKey _
                                        Or objIdx.IsUniqueConstraint Then
                                        GoTo skipColumn
                                    End If
                                Next

                                If objCol.ChildRelations.Count > 0 _
                                                                Or objCol.ParentRelations.Count > 0 Then

                                    GoTo skipColumn

                                End If

                                blnFoundCheckConstraints = False

                                ' A column with no constraints at all has no check, so it is
                                ' reported.
                                If objCol.Constraints.Count > 0 Then
                                    For Each objConstraint In objCol.Constraints

                                        ' check constraint for <> ''
                                        strTempConstraint = objConstraint.Text.Replace("<> ''", "<>''")

                                        ' In this rule any "<>''" in a constraint counts, whatever
                                        ' column it names. Only the space after "<>" is removed,
                                        ' which is enough because the pattern carries no column
                                        ' part.
                                        lngTempConstraintIdx = strTempConstraint.IndexOf("<>''")

                                        If lngTempConstraintIdx > 0 Then
                                            blnFoundCheckConstraints = True
                                            Exit For
                                        End If
                                    Next

                                Else
                                    ' No constraints at all means column allows empty strings and no nulls
                                    blnFoundCheckConstraints = False
                                End If

                                ' This is a violation if no check constraint exists with correcponding <> ''
                                If Not blnFoundCheckConstraints Then
                                    ' Column allows empty string but not null
                                    strViolationDesc = "Column [" & objCol.Name & "] allows empty strings"
                                    ' The description is always set by this point. A NOT NULL
                                    ' column therefore ends up as "Column [Code] allows empty
                                    ' strings and does not allow NULLs".
                                    If Not objCol.IsAllow_Nulls Then
                                        If strViolationDesc = String.Empty Then
                                            strViolationDesc = "Column [" & objCol.Name & "] does not allow NULLs"
                                        Else
                                            strViolationDesc &= " and does not allow NULLs"
                                        End If
                                    End If

                                End If

                                '********************************************************************************
                                ' case RuleCharNoEmptyStringCheckConstraint:
                                ' The rule excludes the following table:
                                ' Employees (the Notes column)
                                ' in which case you can have blank strings
                                ' it also excludes primary keys and foreign keys
                                '********************************************************************************
                            Case "RuleCharNoEmptyStringCheckConstraint"

                                ' Option Compare Text makes this = test ignore case, so it matches
                                ' the same tables as the ToLower test in the previous rule.
                                If objTable.Name = "EmployeeNotes" Then
                                    GoTo skipColumn
                                End If

                                ' Don't assume there is a CHECK constraint for the primary key
                                ' skip if a primary key column
                                For Each objIdx In objCol.Indexes
                                    If objIdx.IsPrimaryKey _
                                        Or objIdx.IsUniqueConstraint Then
                                        GoTo skipColumn
                                    End If
                                Next

                                If objCol.ChildRelations.Count > 0 _
                                                                Or objCol.ParentRelations.Count > 0 Then

                                    GoTo skipColumn

                                End If

                                ' Only nullable columns can be reported by this rule.
                                If objCol.IsAllow_Nulls Then

                                    blnFoundCheckConstraints = False

                                    If objCol.Constraints.Count > 0 Then
                                        For Each objConstraint In objCol.Constraints

                                            ' check constraint for <> ''
                                            strTempConstraint = objConstraint.Text.Replace("<> ''", "<>''")

                                            lngTempConstraintIdx = strTempConstraint.IndexOf("<>''")

                                            If lngTempConstraintIdx > 0 Then
                                                blnFoundCheckConstraints = True
                                                Exit For
                                            End If
                                        Next

                                    Else
                                        ' No constraints at all means column allows empty strings and no nulls
                                        blnFoundCheckConstraints = False
                                    End If

                                    ' This is a violation if no check constraint exists with correcponding <> ''
                                    If Not blnFoundCheckConstraints Then
                                        ' Column allows empty string and nulls
                                        strViolationDesc = "Column [" & objCol.Name & "] allow Nulls and empty string"
                                    End If

                                End If
                        End Select

skipColumn:
                        ' A column gives at most one row. An empty description writes nothing, and
                        ' that includes every jump here from an excluded key or relation column.
                        If strViolationDesc <> String.Empty Then
                            InsertReportRow(objTable.ID, objCol.ObjectName, strViolationDesc, objCol.ObjectOwner, objCol.Name)
                        End If

                    End If

                Next

            Next

            ' Counts the rows in tblReport for the current rule ID.
            If IsUnitTest Then

                Dim strSql As String = _
                    String.Format( _
                    "SELECT COUNT(*) FROM tblReport WHERE RuleID='{0}'" _
                    , strRuleID)

                Dim cn As New System.Data.OleDb.OleDbConnection(gstrCnnStrAccessAuditorData)
                Try
                    cn.Open()
                    Dim cmd As New System.Data.OleDb.OleDbCommand(strSql, cn)
                    ' The Finally closes the connection both on this return and after an
                    ' OleDbException. After an exception is written to the console, control falls
                    ' through to Return Nothing.
                    Return New ReportGenerateResult(CInt(cmd.ExecuteScalar))

                Catch x As System.Data.OleDb.OleDbException
                    Console.WriteLine(x.ToString())
                Finally
                    cn.Close()
                End Try
            End If

            Cursor.Current = Cursors.Default
            ' Outside unit tests the report exists only as the rows written by InsertReportRow.
            Return Nothing

        End Function

        ''' <summary>
        ''' Generate script
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function ScriptGenerate() As String

            ' Builds one SQL script for the rule in strRuleID without running it. For each table
            ' it drops the table constraints, relations, indexes and defaults that block ALTER
            ' COLUMN. It then writes the rule's UPDATE and ALTER, creates the rule's default or
            ' CHECK constraint, and re-creates the defaults, then the table's indexes and
            ' constraints. Relations are restored once, at the very end.
            Dim strSupportedTypes As String
            Dim objRelation As SQLSchemaRelation
            Dim blnFirstDroppedConstraint As Boolean
            Dim htDroppedIndexes As Hashtable
            Dim objIdx As SQLSchemaIndex
            Dim objDefault As SQLSchemaDefault
            Dim blnFirstDroppedDefault As Boolean
            Dim objColumn As SQLSchemaColumn
            Dim objConstraint As SQLSchemaConstraint
            Dim blnFoundCheckConstraints As Boolean
            Dim blnOldAllowNulls As Boolean 'current state of the columns allow null setting
            Dim blnPrevAllowNulls As Boolean 'allow null setting to restore on the column
            Dim objDatabase As SQLSchemaDatabase
            Dim htReappliedRelations As Hashtable
            Dim blnFirstPrint As Boolean
            Dim objTable As SQLSchemaTable
            Dim strTempConstraint As String
            Dim blnSuitableCandidate As Boolean
            Dim lngTempConstraintIdx As Integer
            Dim colDroppedCheckConstraints As Hashtable
            Dim lngViolationIdx As Integer
            Dim colReapplyDefaults As Specialized.StringCollection
            Dim strReportDesc As String
            Dim strNullSetting As String
            Dim htReapplyDefaults As Hashtable

            Cursor.Current = Cursors.WaitCursor
            Dim objScript As SQLScript = GetSQLScriptBuilder()

            objDatabase = SQLServerCurr.Databases.Current

            ' Dictionary of dropped relations
            htReappliedRelations = New Hashtable

            ' Dictionaries of dropped indexes and constraints
            htDroppedIndexes = New Hashtable
            colDroppedCheckConstraints = New Hashtable

            ' Dictionary of constraints found on the processed columns
            htReapplyDefaults = New Hashtable

            ' colReapplyDefaults lives for the whole script and is never cleared. A name created
            ' for one table is therefore not created again for a later table.
            colReapplyDefaults = New Specialized.StringCollection

            Select Case strRuleID
                Case "RuleBitColumnAllowsNull"
                    strSupportedTypes = "bit"
                    ' Each rule writes its own header. RuleCharNoNullAllowEmptyString warns about
                    ' text columns and foreign keys but not primary keys. An unmatched strRuleID
                    ' leaves strSupportedTypes Nothing, so InStr returns 0 for every column and no
                    ' header or column statements are written.
                    objScript.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)
                Case "RuleCharNoNullAllowEmptyString"
                    strSupportedTypes = "char, nchar, varchar, nvarchar, text, ntext"

                    objScript.AppendHeader(RuleTitle, ScriptActionDescription, _
                        New String() {TEXTCOLUMN_WARNING, FOREIGNKEY_WARNING}, True)
                Case "RuleCharAllowNullNoEmptyString"
                    strSupportedTypes = "char, nchar, varchar, nvarchar, text, ntext"

                    objScript.AppendHeader(RuleTitle, ScriptActionDescription, _
                        New String() {PRIMARYKEY_WARNING, TEXTCOLUMN_WARNING, FOREIGNKEY_WARNING}, True)
                Case "RuleCharNoEmptyStringCheckConstraint"
                    strSupportedTypes = "char, nchar, varchar, nvarchar, text, ntext"

                    objScript.AppendHeader(RuleTitle, ScriptActionDescription, _
                        New String() {PRIMARYKEY_WARNING, TEXTCOLUMN_WARNING, FOREIGNKEY_WARNING}, True)

            End Select

            For Each objTable In objDatabase.Tables

                ' These collections describe one table, so clearing them here keeps each table's
                ' drops and re-creations paired. htReappliedRelations and colReapplyDefaults carry
                ' over to the end of the script.
                htDroppedIndexes.Clear()
                colDroppedCheckConstraints.Clear()
                htReapplyDefaults.Clear()
                blnFirstDroppedConstraint = False

                blnFirstPrint = False
                ' Iterate through the columns of each table
                For Each objColumn In objTable.Columns

                    ' Don't bother looking at the charateristics of this constraint
                    ' unless the column is actually a datatype that is violating
                    If InStr(strSupportedTypes, objColumn.Datatype, CompareMethod.Text) > 0 Then

                        strReportDesc = "[" & objTable.Name & "].[" & objColumn.Name & "]"

                        Select Case strRuleID
                            '************************************************************
                            ' Found that the rule did not apply to MS Access Databases
                            ' They use yes/no for a bit whereas this is a disaster for SQL Server
                            ' Would generate a bit column For Yes/No fields and have a NULL constraint.
                            '************************************************************
                            Case "RuleBitColumnAllowsNull"
                                ' only bother looking at the charateristics of this constraint of a bit column
                                ' IF the column actually allows nulls
                                blnOldAllowNulls = objColumn.IsAllow_Nulls

                                ' A bit column that is already NOT NULL gets no script.
                                ' blnSuitableCandidate is not reset per column, so every rule
                                ' block assigns it before anything reads it.
                                If blnOldAllowNulls Then
                                    blnSuitableCandidate = True
                                Else
                                    ' this column is not suitable for this violation script
                                    ' any other information will need to be applied by other
                                    ' rule violations of larger scope
                                    blnSuitableCandidate = False
                                End If

                                '************************************************************
                                ' case RuleCharNoNullAllowEmptyString:
                                ' don't consider tables with no primary keys
                                '************************************************************
                            Case "RuleCharNoNullAllowEmptyString"
                                ' True unless exclusion condition is found
                                ' WAS TRUE PREVIOUSLY, was this the only reason that when a column was
                                ' fixed by this rule, that it would need to be fixed later?
                                blnSuitableCandidate = True

                                ' For this rule, we don't fix any text or ntext columns
                                If objTable.Name = "EmployeeNotes" Then
                                    ' Exception for EmployeeNotes.Notes
                                    blnSuitableCandidate = False
                                ElseIf objColumn.Datatype = "text" Or objColumn.Datatype = "ntext" Then
                                    ' text and ntext columns reach this point because
                                    ' strSupportedTypes includes them, unlike the report's type
                                    ' list. That lets them be listed in the script as not
                                    ' processed.
                                    blnSuitableCandidate = False
                                    If Not blnFirstPrint Then
                                        ' Print out table name
                                        objScript.AppendComment("Table: " & _
                                            "[" & objTable.Name & "]")

                                        objScript.AppendPrintStatement("** Table: " & _
                                            "[" & objTable.Name & "]")

                                        ' blnFirstPrint makes the table heading appear at most
                                        ' once per table, and only for tables that produce some
                                        ' output.
                                        blnFirstPrint = True
                                    End If

                                    objScript.AppendPrintStatement( _
                                        "Will not process [" & objColumn.Datatype & "] column " & strReportDesc)

                                Else

                                    ' skip if this is a primary key
                                    For Each objIdx In objColumn.Indexes
                                        If objIdx.IsPrimaryKey _
                                            Or objIdx.IsUniqueConstraint Then
                                            blnSuitableCandidate = False

                                            If Not blnFirstPrint Then
                                                ' Print out table name

                                                objScript.AppendComment("Table: " & _
                                                    "[" & objTable.Name & "]")

                                                objScript.AppendPrintStatement( _
                                                     "** Table: " & "[" & objTable.Name & "]")


                                                blnFirstPrint = True

                                            End If

                                            objScript.AppendPrintStatement( _
                                                "Will not process: " & "PRIMARY KEY/UNIQUE column " & strReportDesc)

                                            ' Exit Select leaves the rule block with the column
                                            ' unsuitable. A column that is both a key and part of
                                            ' a relation is therefore listed only as a PRIMARY
                                            ' KEY/UNIQUE column.
                                            Exit Select

                                        End If
                                    Next

                                    ' Now skip if this is a foreign key and report it so fkey can be fixed
                                    ' first
                                    If objColumn.ChildRelations.Count > 0 _
                                    Or objColumn.ParentRelations.Count > 0 Then

                                        ' Relation columns are listed together with every relation
                                        ' they take part in, so those relations can be dealt with
                                        ' before this rule is scripted again.
                                        blnSuitableCandidate = False

                                        If Not blnFirstPrint Then
                                            ' Print out table name

                                            objScript.AppendComment("Table: " & _
                                                "[" & objTable.Name & "]")

                                            objScript.AppendPrintStatement( _
                                                "** Table: " & "[" & objTable.Name & "]")


                                            blnFirstPrint = True

                                        End If

                                        objScript.AppendPrintStatement( _
                                            "Will not process FOREIGN KEY column " & strReportDesc)

                                        ' List out all child relationships participated in
                                        For Each objRelation In objColumn.ChildRelations
                                            objScript.AppendPrintStatement( _
                                                "Column " & strReportDesc & " participates in " & _
                                                objRelation.GetRelationshipDescription(objRelation))
                                        Next

                                        ' List out all parent relationships participated in
                                        For Each objRelation In objColumn.ParentRelations
                                            objScript.AppendPrintStatement( _
                                                "Column " & strReportDesc & " participates in " & _
                                                objRelation.GetRelationshipDescription(objRelation))
                                        Next

                                        Exit Select

                                    End If

                                    blnFoundCheckConstraints = False

                                    ' enumerate through collection of constraints defined on the column,
                                    ' to detect the existance of a constraint that refers to the column

                                    For Each objConstraint In objColumn.Constraints

                                        ' Any constraint whose text contains the column name
                                        ' counts here, not only "<>''" checks. The match ignores
                                        ' case through ToLower. For example, column "Code" in
                                        ' "([code]<>'')" gives 2. Exit For records only the first
                                        ' such constraint per column.
                                        lngViolationIdx = objConstraint.Text.ToLower.IndexOf(objColumn.Name.ToLower)

                                        If lngViolationIdx > 0 Then
                                            blnFoundCheckConstraints = True
                                            If Not htReapplyDefaults.Contains(objConstraint.ConstraintName) Then
                                                htReapplyDefaults.Add(objConstraint.ConstraintName, objConstraint.ConstraintName)
                                                ' A "<>''" check on the column also goes into
                                                ' colReapplyDefaults, which marks it as already
                                                ' created. The per-table re-creation pass then drops
                                                ' it without putting it back; other constraints found
                                                ' here are re-created.
                                                strTempConstraint = objConstraint.Text.ToLower.Replace(" <> ''", "<>''")
                                                If strTempConstraint.IndexOf("[" & objColumn.Name.ToLower & "]<>''") > 0 Then
                                                    colReapplyDefaults.Add(objConstraint.ConstraintName.ToLower)
                                                End If
                                            End If
                                            Exit For
                                        End If

                                    Next
                                    blnOldAllowNulls = objColumn.IsAllow_Nulls

                                    ' A NOT NULL column that no constraint mentions already allows
                                    ' empty strings and no NULLs, so it needs no script.
                                    If Not blnOldAllowNulls And Not blnFoundCheckConstraints Then
                                        ' If null not allowed AND a "<> ''" is not defined then
                                        ' this column is not suitable for this violation script
                                        ' any other information will need to be applied by other
                                        ' rule violations of larger scope
                                        blnSuitableCandidate = False
                                    End If

                                End If

                                '************************************************************
                                ' case RuleCharAllowNullNoEmptyString:
                                ' don't consider tables with no primary keys
                                '************************************************************
                            Case "RuleCharAllowNullNoEmptyString"

                                ' True unless exclusion condition is found
                                ' WAS TRUE PREVIOUSLY, was this the only reason that when a column was
                                ' fixed by this rule, that it would need to be fixed later?
                                blnSuitableCandidate = True

                                ' For this rule, we don't fix any text or ntext columns
                                If objTable.Name = "EmployeeNotes" Then
                                    ' Exception for EmployeeNotes.Notes
                                    blnSuitableCandidate = False
                                ElseIf objColumn.Datatype = "text" Or objColumn.Datatype = "ntext" Then
                                    blnSuitableCandidate = False
                                    If Not blnFirstPrint Then
                                        ' Print out table name
                                        objScript.AppendComment("Table: " & "[" & objTable.Name & "]")

                                        objScript.AppendPrintStatement( _
                                            "** Table: " & "[" & objTable.Name & "]")

                                        blnFirstPrint = True

                                    End If

                                    objScript.AppendPrintStatement( _
                                        "Will not process [" & objColumn.Datatype & "] column " & strReportDesc)

                                Else

                                    ' Don't assume there is a CHECK constraint for the primary key
                                    ' skip if a primary key column

                                    For Each objIdx In objColumn.Indexes
                                        If objIdx.IsPrimaryKey _
                                            Or objIdx.IsUniqueConstraint Then
                                            blnSuitableCandidate = False

                                            If Not blnFirstPrint Then
                                                ' Print out table name

                                                objScript.AppendComment("Table: " & "[" & objTable.Name & "]")

                                                objScript.AppendPrintStatement( _
                                                    "** Table: " & "[" & objTable.Name & "]")

                                                blnFirstPrint = True

                                            End If

                                            objScript.AppendPrintStatement( _
                                                "Will not process: " & "PRIMARY KEY/UNIQUE column " & strReportDesc)

                                            Exit Select

                                        End If
                                    Next

                                    ' Now skip if this is a foreign key and report it so fkey can be fixed
                                    ' first
                                    If objColumn.ChildRelations.Count > 0 _
                                    Or objColumn.ParentRelations.Count > 0 Then

                                        blnSuitableCandidate = False

                                        If Not blnFirstPrint Then

                                            ' Print out table name
                                            objScript.AppendComment("Table: " & _
                                                "[" & objTable.Name & "]")

                                            objScript.AppendPrintStatement( _
                                                "** Table: " & "[" & objTable.Name & "]")


                                            blnFirstPrint = True

                                        End If

                                        objScript.AppendPrintStatement( _
                                            "Will not process FOREIGN KEY column " & strReportDesc)

                                        ' List out all child relationships participated in
                                        For Each objRelation In objColumn.ChildRelations
                                            objScript.AppendPrintStatement( _
                                                "Column " & strReportDesc & " participates in " & _
                                                objRelation.GetRelationshipDescription(objRelation))
                                        Next

                                        ' List out all parent relationships participated in
                                        For Each objRelation In objColumn.ParentRelations
                                            objScript.AppendPrintStatement( _
                                                "Column " & strReportDesc & " participates in " & _
                                                objRelation.GetRelationshipDescription(objRelation))
                                        Next

                                        Exit Select

                                    End If

                                    blnFoundCheckConstraints = False

                                    For Each objConstraint In objColumn.Constraints
                                        strTempConstraint = objConstraint.Text.Replace(" <> ''", "<>''")
                                        strTempConstraint = strTempConstraint.Replace("<> ''", "<>''")

                                        lngTempConstraintIdx = strTempConstraint.IndexOf("[" & objColumn.Name & "]<>''")

                                        If lngTempConstraintIdx > 0 Then
                                            blnFoundCheckConstraints = True
                                            Exit For
                                        End If

                                    Next

                                    blnOldAllowNulls = objColumn.IsAllow_Nulls

                                    ' A nullable column that already carries the "<>''" check
                                    ' meets this rule, so it needs no script.
                                    If blnOldAllowNulls And blnFoundCheckConstraints Then
                                        ' If null allowed AND a "<> ''" is defined then
                                        ' this column is not suitable for this violation script
                                        ' any other information will need to be applied by other
                                        ' rule violations of larger scope
                                        blnSuitableCandidate = False
                                    End If

                                End If
                                '********************************************************************************
                                ' case RuleCharNoEmptyStringCheckConstraint:
                                ' The rule excludes the following tables:
                                ' Employees (the Notes column)
                                ' in which case you can have blank strings
                                ' primary keys and foreign keys
                                '********************************************************************************
                            Case "RuleCharNoEmptyStringCheckConstraint"

                                ' True unless exclusion condition is found
                                ' WAS TRUE PREVIOUSLY, was this the only reason that when a column was
                                ' fixed by this rule, that it would need to be fixed later?
                                blnSuitableCandidate = True

                                If objTable.Name = "EmployeeNotes" Then
                                    ' Exception for EmployeeNotes.Notes
                                    blnSuitableCandidate = False

                                ElseIf objColumn.Datatype = "text" Or objColumn.Datatype = "ntext" Then
                                    blnSuitableCandidate = False
                                    If Not blnFirstPrint Then


                                        ' Print out table name
                                        objScript.AppendComment("Table: " & _
                                            "[" & objTable.Name & "]")

                                        objScript.AppendPrintStatement( _
                                            "** Table: " & "[" & objTable.Name & "]")


                                        blnFirstPrint = True

                                    End If

                                    objScript.AppendPrintStatement( _
                                        "Will not process [" & objColumn.Datatype & "] column " & strReportDesc)

                                Else

                                    ' Don't assume there is a CHECK constraint for the primary key
                                    ' skip if a primary key column
                                    For Each objIdx In objColumn.Indexes
                                        If objIdx.IsPrimaryKey Or objIdx.IsUniqueConstraint Then
                                            blnSuitableCandidate = False

                                            If Not blnFirstPrint Then

                                                ' Print out table name
                                                objScript.AppendComment("Table: " & _
                                                    "[" & objTable.Name & "]")

                                                objScript.AppendPrintStatement( _
                                                    "** Table: " & "[" & objTable.Name & "]")

                                                blnFirstPrint = True

                                            End If

                                            objScript.AppendPrintStatement( _
                                                "Will not process: " & "PRIMARY KEY/UNIQUE column " & strReportDesc)

                                            Exit Select

                                        End If
                                    Next

                                    ' Now skip if this is a foreign key and report it so fkey can be fixed
                                    ' first
                                    If objColumn.ChildRelations.Count > 0 _
                                    Or objColumn.ParentRelations.Count > 0 Then

                                        blnSuitableCandidate = False

                                        If Not blnFirstPrint Then

                                            ' Print out table name
                                            objScript.AppendComment("Table: " & _
                                                "[" & objTable.Name & "]")

                                            objScript.AppendPrintStatement( _
                                                "** Table: " & "[" & objTable.Name & "]")

                                            blnFirstPrint = True

                                        End If

                                        objScript.AppendPrintStatement( _
                                        "Will not process FOREIGN KEY column " & strReportDesc)

                                        ' List out all child relationships participated in
                                        For Each objRelation In objColumn.ChildRelations
                                            objScript.AppendPrintStatement( _
                                                "Column " & strReportDesc & " participates in " & _
                                                objRelation.GetRelationshipDescription(objRelation))
                                        Next

                                        ' List out all parent relationships participated in
                                        For Each objRelation In objColumn.ParentRelations
                                            objScript.AppendPrintStatement( _
                                                "Column " & strReportDesc & " participates in " & _
                                                objRelation.GetRelationshipDescription(objRelation))
                                        Next

                                        Exit Select

                                    End If

                                    blnOldAllowNulls = objColumn.IsAllow_Nulls

                                    blnFoundCheckConstraints = False

                                    For Each objConstraint In objColumn.Constraints

                                        strTempConstraint = objConstraint.Text.Replace(" <> ''", "<>''")
                                        strTempConstraint = strTempConstraint.Replace("<> ''", "<>''")

                                        lngTempConstraintIdx = strTempConstraint.IndexOf("[" & objColumn.Name & "]<>''")

                                        If lngTempConstraintIdx > 0 Then
                                            blnFoundCheckConstraints = True
                                            Exit For
                                        End If

                                    Next

                                    ' As in the previous rule, a nullable column that already has
                                    ' the check needs no script.
                                    If blnOldAllowNulls And blnFoundCheckConstraints Then
                                        ' If null allowed AND a "<> ''" is defined then
                                        ' this column is not suitable for this violation script
                                        ' any other information will need to be applied by other
                                        ' rule violations of larger scope
                                        blnSuitableCandidate = False
                                    End If

                                End If
                        End Select

                        ' If the column is most likely to become a violation of this rule then
                        If blnSuitableCandidate Then

                            ' The drop all constraints that are not going to be replaced
                            ' (except for primary keys and foreign keys)
                            ' CONSTRAINT is defined here as defaults, and constraints

                            If Not blnFirstDroppedConstraint OrElse htReapplyDefaults.Count > 0 Then

                                ' The table constraints are dropped at the first suitable column,
                                ' and again for names that later columns of the same table add
                                ' to htReapplyDefaults. SQL Server
                                ' refuses ALTER COLUMN while a constraint, index or default still
                                ' refers to the column, so every drop comes before the rule's
                                ' ALTER below.
                                If Not blnFirstPrint Then
                                    ' Print out table name
                                    objScript.AppendComment("Table: " & _
                                        "[" & objTable.Name & "]")

                                    objScript.AppendPrintStatement( _
                                        "** Table: " & "[" & objTable.Name & "]")

                                    blnFirstPrint = True
                                End If

                                ' If constraints exist then
                                ' drop all constraints (by default)
                                ' Except for constraints implemented by primary keys and foreign keys
                                ' Note that this still excludes unique constraints set by indexes
                                If objTable.Constraints.Count > 0 Then
                                    ' Only drop those defaults and constraints deemed appropriate
                                    ' (all defaults and check constraints created solely for string behaviour of column only)

                                    For Each objConstraint In objTable.Constraints

                                        ' For every rule except RuleCharNoNullAllowEmptyString,
                                        ' htReapplyDefaults is never filled, so this branch drops
                                        ' every constraint on the table. For that rule it drops
                                        ' only the constraints recorded for the columns processed
                                        ' so far. colDroppedCheckConstraints keeps each name once
                                        ' because Hashtable.Add throws on a duplicate key.
                                        If colDroppedCheckConstraints.Contains(objConstraint.ConstraintName) Then
                                            ' The actual script to drop the constraint has already been processed
                                            ' by a different column
                                        ElseIf htReapplyDefaults.Count = 0 _
                                        OrElse htReapplyDefaults.Contains(objConstraint.ConstraintName) Then

                                            ' Drop all constraints, or only those found on the processed columns

                                            objScript.AppendPrintStatement( _
                                             "Table " & "[" & objTable.Name & "]: " & "dropping constraint " _
                                             & "[" & objConstraint.ConstraintName & "]")

                                            objScript.Append(objConstraint.Script(SQLScriptType.Drop))
                                            colDroppedCheckConstraints.Add(objConstraint.ConstraintName, objConstraint)
                                        End If

                                    Next

                                End If

                                ' Set once the table constraints are handled; later suitable
                                ' columns drop only recorded names not dropped yet.
                                blnFirstDroppedConstraint = True

                            End If

                            ' Drop relationships for column
                            For Each objRelation In objColumn.ParentRelations
                                If htReappliedRelations.Contains(objRelation.Name) Then
                                    ' Relationships dropped on other column
                                Else

                                    objScript.AppendPrintStatement( _
                                        "Column " & strReportDesc & ": " & _
                                        "dropping " & objRelation.GetRelationshipDescription(objRelation))

                                    objScript.Append(objRelation.Script(SQLScriptType.Drop))

                                    ' Queue relationship for reapplication back to the database
                                    htReappliedRelations.Add(objRelation.Name, objRelation)

                                End If

                            Next

                            ' Drop relationships for column
                            For Each objRelation In objColumn.ChildRelations
                                If htReappliedRelations.Contains(objRelation.Name) Then
                                    ' Relationships dropped on other column
                                Else

                                    objScript.AppendPrintStatement( _
                                        "Column " & strReportDesc & ": " & _
                                        "dropping " & objRelation.GetRelationshipDescription(objRelation))

                                    objScript.Append(objRelation.Script(SQLScriptType.Drop))

                                    ' Queue relationship for reapplication back to the database
                                    htReappliedRelations.Add(objRelation.Name, objRelation)

                                End If

                            Next

                            ' Drop constraints that cannot be redefined
                            ' notably the index constraints of this index/constraint
                            ' This includes unique constraints and indexes

                            For Each objIdx In objColumn.Indexes


                                ' Every index on the column is dropped, non-unique ones included,
                                ' because the column cannot be altered while an index uses it.
                                ' htDroppedIndexes is per table, so an index that spans two
                                ' processed columns is dropped once and re-created once, after the
                                ' table's last column.
                                If htDroppedIndexes.Contains(objIdx.Name) Then

                                    ' The actual script to drop the index has already been processed
                                    ' by a different column

                                Else
                                    ' All indexes are to be dropped
                                    objScript.AppendPrintStatement( _
                                        "Column " & strReportDesc & ": " & _
                                        "dropping index/constraint " & _
                                        "[" & objIdx.Name & "]")

                                    objScript.Append(objIdx.Script(SQLScriptType.Drop))

                                    ' Queue index for re-creation
                                    htDroppedIndexes.Add(objIdx.Name, objIdx)
                                End If


                            Next

                            ' Drop all defaults in schema
                            blnFirstDroppedDefault = False
                            ' Defaults are dropped so the ALTER COLUMN can run.
                            ' blnFirstDroppedDefault turns True when the column had at least one
                            ' default, and that decides whether RuleCharNoNullAllowEmptyString
                            ' creates its own '' default.
                            For Each objDefault In objColumn.Defaults

                                objScript.AppendPrintStatement( _
                                    "Column " & strReportDesc & ": " & _
                                    "dropping default " & _
                                    "[" & objDefault.Name & "]")

                                objScript.Append(objDefault.Script(SQLScriptType.Drop))
                                blnFirstDroppedDefault = True
                            Next

                            ' objColumn.Script(SQLScriptType.Alter) renders from the in-memory
                            ' IsAllow_Nulls. The rule blocks below change the flag only to produce
                            ' the ALTER, and the second Select puts this saved value back. The
                            ' schema object keeps describing the database as it was before the
                            ' script runs.
                            blnPrevAllowNulls = objColumn.IsAllow_Nulls

                            ' Setup a violation rule specific
                            Select Case strRuleID
                                '****************************************
                                '* insert a process here to fix all other bit values
                                '****************************************
                                Case "RuleBitColumnAllowsNull"

                                    ' replace any null values with 0
                                    objScript.AppendPrintStatement( _
                                        "Column " & strReportDesc & ": " & _
                                        "replacing NULLs with 0")
                                    ' NULLs are replaced before the ALTER to NOT NULL because SQL
                                    ' Server rejects that ALTER while any row still holds NULL.
                                    objScript.Append("UPDATE " & "[" & objColumn.ObjectOwner & "]." _
                                        & "[" & objColumn.ObjectName & "]" _
                                        & " SET " _
                                        & "[" & objColumn.Name & "] = 0" _
                                        & " WHERE [" & objColumn.Name & "] IS NULL")

                                    ' restore not null constraint to column
                                    objScript.AppendPrintStatement( _
                                        "Column " & strReportDesc & ": " & _
                                        "replacing NULL constraint with NOT NULL")
                                    blnPrevAllowNulls = objColumn.IsAllow_Nulls
                                    objColumn.IsAllow_Nulls = False
                                    objScript.Append(objColumn.Script(SQLScriptType.Alter))

                                '****************************************
                                '* insert a process here to fix all other 'string' values with nulls
                                '****************************************
                                Case "RuleCharNoNullAllowEmptyString"
                                    'first, if nulls were found including the original rules from aux- 
                                    'the data dictionary, replace them with Empty-string and re-apply not null
                                    If blnOldAllowNulls Then
                                        objScript.AppendPrintStatement( _
                                            "Column " & strReportDesc & ": " & _
                                            "replacing NULLs with empty strings")
                                        ' Only columns that allowed NULLs get this UPDATE and
                                        ' ALTER. blnOldAllowNulls was captured for this column in
                                        ' the rule block above. A NOT NULL column only has its
                                        ' constraints dropped and gets a default.
                                        objScript.Append("UPDATE " & "[" & objColumn.ObjectOwner & "]." _
                                            & "[" & objColumn.ObjectName & "]" _
                                            & " SET " _
                                            & "[" & objColumn.Name & "] = ''" _
                                            & " WHERE [" & objColumn.Name & "] IS NULL")

                                        ' restore not null constraint to column
                                        objScript.AppendPrintStatement( _
                                            "Column " & strReportDesc & ": " & _
                                            "replacing NULL constraint with NOT NULL")
                                        blnPrevAllowNulls = objColumn.IsAllow_Nulls
                                        objColumn.IsAllow_Nulls = False
                                        objScript.Append(objColumn.Script(SQLScriptType.Alter))


                                    End If

                                ' allow nulls on the column
                                Case "RuleCharAllowNullNoEmptyString"
                                    blnPrevAllowNulls = objColumn.IsAllow_Nulls

                                    ' The column is made nullable here, before the UPDATE further
                                    ' down sets '' values to NULL. That UPDATE would fail on a NOT
                                    ' NULL column.
                                    If Not blnOldAllowNulls Then

                                        objScript.AppendPrintStatement( _
                                            "Column " & strReportDesc & ": " & _
                                            "replacing NOT NULL constraint with NULL")
                                        objColumn.IsAllow_Nulls = True

                                        objScript.Append(objColumn.Script(SQLScriptType.Alter))

                                    End If

                                Case "RuleCharNoEmptyStringCheckConstraint"
                                    ' The column's null setting is kept for this rule

                            End Select

                            ' Restore the column's null setting and create the constraints the rule requires
                            Select Case strRuleID
                                ' Putting the saved flag back leaves the schema object as it was
                                ' read. The ALTER already in the script carries the change.
                                Case "RuleBitColumnAllowsNull"
                                    objColumn.IsAllow_Nulls = blnPrevAllowNulls

                                Case "RuleCharNoNullAllowEmptyString"
                                    objColumn.IsAllow_Nulls = blnPrevAllowNulls

                                    ' Create a default if none was dropped
                                    If Not blnFirstDroppedDefault Then
                                        ' A '' default is created only when the column had no
                                        ' default to re-create. Inserts that omit the column then
                                        ' get '' instead of failing the NOT NULL set above. For
                                        ' example, table Orders and column Code give
                                        ' DF_Orders_Code.
                                        objDefault = New SQLSchemaDefault("")
                                        objDefault.Type = SQLSchemaDefaultType.Column
                                        objDefault.ColumnName = objColumn.Name
                                        objDefault.TableName = objTable.Name
                                        objDefault.Owner = objTable.Owner
                                        objDefault.Name = "DF_" & objTable.Name & "_" & objColumn.Name
                                        objDefault.Text = "''"
                                        'Only add it if we have not already added it
                                        If Not colReapplyDefaults.Contains(objDefault.Name) Then
                                            objScript.AppendPrintStatement( _
                                                                     "Column " & strReportDesc & ": " & _
                                                                     "creating DEFAULT constraint [" & objDefault.Name & "]")

                                            'Create the constraint in the script
                                            objScript.Append(objDefault.Script(SQLScriptType.Create))
                                            colReapplyDefaults.Add(objDefault.Name.ToLower)
                                        End If

                                    End If

                                Case "RuleCharAllowNullNoEmptyString"
                                    If Not blnFoundCheckConstraints Then

                                        ' For a column that was NOT NULL, IsAllow_Nulls was set
                                        ' True above and is restored only further down, so the
                                        ' message shows the new setting.
                                        If objColumn.IsAllow_Nulls Then
                                            strNullSetting = "(NULL constraint)"
                                        Else
                                            strNullSetting = "(NOT NULL constraint)"
                                        End If

                                        objScript.AppendPrintStatement( _
                                            "Column " & strReportDesc & ": " & _
                                            "replacing empty string values with NULL values" & strNullSetting)

                                        ' '' values become NULL before the CHECK constraint is
                                        ' created, so existing rows already satisfy "[col] <> ''"
                                        ' when the constraint is added.
                                        objScript.Append("UPDATE " & "[" & _
                                            objColumn.ObjectOwner & "]." & "[" & objColumn.ObjectName & "]" & _
                                                         " SET " & "[" & objColumn.Name & "] = NULL" & _
                                                         " WHERE [" & objColumn.Name & "] = ''")

                                        objScript.AppendNewLine()

                                        'Add a check constraint for the field only if we dont already have one
                                        objConstraint = New SQLSchemaConstraint("")
                                        ' The name is built from table and column. For example,
                                        ' table Orders and column Code give CK_Orders_Code with
                                        ' text "[Code] <> ''". After the space removal in the
                                        ' report, its "<>''" search finds this text.
                                        objConstraint.ConstraintName = "CK_" & objTable.Name & "_" & objColumn.Name
                                        objConstraint.TableName = objTable.Name
                                        objConstraint.TableOwner = objTable.Owner
                                        objConstraint.IsChecked = True
                                        objConstraint.IsExcludedFromReplication = False
                                        objConstraint.Text = "[" & objColumn.Name & "] <> ''"

                                        If Not colReapplyDefaults.Contains(objConstraint.ConstraintName.ToLower) Then


                                            If htReapplyDefaults.Count = 0 _
                                            OrElse htReapplyDefaults.Contains(objConstraint.ConstraintName) Then

                                                objScript.AppendPrintStatement( _
                        "Column " & strReportDesc & ": " & _
                        "creating CHECK constraint [" & objConstraint.ConstraintName & "]")

                                                objScript.Append(objConstraint.Script(SQLScriptType.Create))
                                                colReapplyDefaults.Add(objConstraint.ConstraintName.ToLower)
                                            End If
                                        End If

                                    End If

                                    objColumn.IsAllow_Nulls = blnPrevAllowNulls

                                Case "RuleCharNoEmptyStringCheckConstraint"
                                    If Not blnFoundCheckConstraints Then
                                        ' This rule rewrites only columns that allowed NULLs. A
                                        ' NOT NULL column could not take the NULLs that replace
                                        ' the '' values.
                                        If blnOldAllowNulls Then

                                            If objColumn.IsAllow_Nulls Then
                                                strNullSetting = "(NULL constraint)"
                                            Else
                                                strNullSetting = "(NOT NULL constraint)"
                                            End If

                                            objScript.AppendPrintStatement( _
                                                "Column " & strReportDesc & ": " & _
                                                "replacing empty string values with NULL values" & strNullSetting)

                                            objScript.Append("UPDATE " & "[" & _
                                                objColumn.ObjectOwner & "]." & "[" & objColumn.ObjectName & "]" & _
                                                             " SET " & "[" & objColumn.Name & "] = NULL" & _
                                                             " WHERE [" & objColumn.Name & "] = ''")

                                            objScript.AppendNewLine()

                                            'Add a check constraint for the field only if we dont already have one
                                            objConstraint = New SQLSchemaConstraint("")
                                            objConstraint.ConstraintName = "CK_" & objTable.Name & "_" & objColumn.Name
                                            objConstraint.TableName = objTable.Name
                                            objConstraint.TableOwner = objTable.Owner
                                            objConstraint.IsChecked = True
                                            objConstraint.IsExcludedFromReplication = False
                                            objConstraint.Text = "[" & objColumn.Name & "] <> ''"

                                            If Not colReapplyDefaults.Contains(objConstraint.ConstraintName.ToLower) Then

                                                objScript.AppendPrintStatement( _
                        "Column " & strReportDesc & ": " & _
                        "creating CHECK constraint [" & objConstraint.ConstraintName & "]")

                                                objScript.Append(objConstraint.Script(SQLScriptType.Create))
                                                colReapplyDefaults.Add(objConstraint.ConstraintName.ToLower)
                                            End If

                                        End If
                                    End If

                                    objColumn.IsAllow_Nulls = blnPrevAllowNulls

                            End Select

                            ' Reapply all defaults
                            For Each objDefault In objColumn.Defaults

                                If Not colReapplyDefaults.Contains(objDefault.Name) Then
                                    'Only add it if we have not already added it
                                    objScript.AppendPrintStatement( _
                                        "Column " & strReportDesc & ": " & _
                                        "re-creating default " & _
                                        "[" & objDefault.Name & "]")

                                    'Create the constraint 
                                    objScript.Append(objDefault.Script(SQLScriptType.Create))
                                    colReapplyDefaults.Add(objDefault.Name.ToLower)
                                End If

                            Next

                        End If

                    End If

                Next

                ' Reapply all dropped indexes
                ' Simply re-apply them all to the table.
                ' they will only be replaced in the database
                ' if they have been dropped earlier
                If htDroppedIndexes.Count > 0 Then

                    ' Indexes are re-created after the table's last column, so an index spanning
                    ' several processed columns comes back once, after all of them have been
                    ' altered.
                    For Each objIdx In htDroppedIndexes.Values

                        If Not colReapplyDefaults.Contains(objIdx.Name) Then
                            'Create the constraint 
                            objScript.AppendPrintStatement("Table " & "[" & objTable.Name & "]: re-creating Index/Constraint " _
                                & "[" & objIdx.Name & "]")
                            objScript.Append(objIdx.Script(SQLScriptType.Create))
                            colReapplyDefaults.Add(objIdx.Name.ToLower)
                        End If

                    Next

                End If


                ' Reapply dropped constraints
                ' Constraints not found on the processed columns are not re-created
                If colDroppedCheckConstraints.Count > 0 Then

                    For Each objConstraint In colDroppedCheckConstraints.Values
                        ' When htReapplyDefaults holds names, dropped constraints outside it are
                        ' reported and left off. Otherwise a dropped constraint is re-created
                        ' unless its name is already in colReapplyDefaults. For
                        ' RuleCharNoNullAllowEmptyString that list includes the constraint found
                        ' on the column.
                        If htReapplyDefaults.Count > 0 _
                        AndAlso Not htReapplyDefaults.ContainsKey(objConstraint.ConstraintName) Then

                            objScript.AppendPrintStatement("Table " & "[" & objTable.Name & "]: " & _
                               "not re-creating constraint " & "[" & objConstraint.ConstraintName & "]")

                        ElseIf Not colReapplyDefaults.Contains(objConstraint.ConstraintName.ToLower) Then
                            'Create the constraint in the script
                            objScript.AppendPrintStatement("Table " & "[" & objTable.Name & "]: re-creating constraint " & _
                                   "[" & objConstraint.ConstraintName & "]")

                            objScript.Append(objConstraint.Script(SQLScriptType.Create))
                            colReapplyDefaults.Add(objConstraint.ConstraintName.ToLower)
                        End If
                    Next
                End If


            Next

            ' Reapply all relationships in the end
            If htReappliedRelations.Count > 0 Then

                ' Relations are restored once, for the whole script, after every table's indexes
                ' have been re-created. A foreign key needs the referenced primary key or unique
                ' index to exist before it can be created. htReappliedRelations is not cleared
                ' between tables, so a relation dropped from either end comes back once. Hashtable
                ' enumeration order is not defined, so relations return in no set order.
                objScript.AppendComment("Restore Relationships")

                For Each objRelation In htReappliedRelations.Values

                    objScript.AppendPrintStatement( _
                        "Restoring " & objRelation.GetRelationshipDescription(objRelation))

                    objScript.Append(objRelation.Script(SQLScriptType.Create, SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate))

                Next

            End If

            objScript.AppendFooter()

            Cursor.Current = Cursors.Default
            ' The script is only returned, and nothing here runs it. ScriptHasBeenRun is what
            ' marks the cached schema stale afterwards.
            Return objScript.ToString

        End Function

        ''' <summary>
        ''' Start a wizard (if applicable) to allow the script to be customised
        ''' </summary>
        ''' <param name="frmOwner"></param>
        ''' <returns>True if the Script should be build based on the current report</returns>
        ''' <remarks></remarks>
        Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean


        End Function

        ''' <summary>
        ''' ScriptHasBeenRun
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub ScriptHasBeenRun()

            ' Instruct the schema to refresh on the next report generated
            Dim db As SQLSchemaDatabase
            ' Once the script has run, the cached schema no longer matches the server. Marking the
            ' tables stale makes IsRefreshRequired return True, so the schema is reloaded before
            ' the next report.
            db = CYVETOGeneral.SQLServerCurr.Databases.Current
            db.Tables.IsSchemaCurrent = False

        End Sub

        ''' <summary>
        ''' IsRefreshRequired
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function IsRefreshRequired() As Boolean

            Dim db As SQLSchemaDatabase
            db = CYVETOGeneral.SQLServerCurr.Databases.Current

            ' The cached schema is reused only when both the database and its table list are
            ' current.
            If db.IsSchemaCurrent AndAlso db.Tables.IsSchemaCurrent Then

                Return False

            Else

                Return True

            End If

        End Function

        ''' <summary>
        ''' Runs the same column checks as ReportGenerate but writes rows straight into tblReport
        ''' with an INSERT. Constraints are searched in objTable.Constraints for the literal "[col]
        ''' &lt;&gt; ''", and RuleCharNoNullAllowEmptyString also reports nullable columns. The rule
        ''' still comes from strRuleID; ruleId only filters the final count.
        ''' </summary>
        Public Function ReportGenerateForUnitTest(ByVal ruleId As String) As ReportGenerateResult
            Dim strTypeCriteria As String

            Dim objCol As SQLSchemaColumn

            Dim strSQL As String
            Dim objConstraint As SQLSchemaConstraint
            Dim objTable As SQLSchemaTable
            Dim objDB As SQLSchemaDatabase
            Dim objIdx As SQLSchemaIndex

            Dim strViolationDesc As String
            Dim lngTempConstraintIdx As Integer
            Dim blnFoundCheckConstraints As Boolean

            Cursor.Current = Cursors.WaitCursor

            objDB = SQLServerCurr.Databases.Current

            'If columns defined as bit with null allows are included
            Select Case strRuleID
                Case "RuleBitColumnAllowsNull"
                    strTypeCriteria = "bit"
                Case "RuleCharNoNullAllowEmptyString"
                    strTypeCriteria = "char, nchar, varchar, nvarchar"
                Case "RuleCharAllowNullNoEmptyString"
                    strTypeCriteria = "char, nchar, varchar, nvarchar"
                Case "RuleCharNoEmptyStringCheckConstraint"
                    strTypeCriteria = "char, nchar, varchar, nvarchar"
            End Select

            For Each objTable In objDB.Tables
                ' Iterate through the columns of each table
                For Each objCol In objTable.Columns

                    ' Checking for columns with data types that match the selected rule
                    If InStr(strTypeCriteria, objCol.Datatype, CompareMethod.Text) > 0 Then
                        strViolationDesc = ""
                        Select Case strRuleID
                            '************************************************************
                            ' Found that the rule did not apply to MS Access Databases
                            ' They use yes/no for a bit whereas this is a disaster for SQL Server
                            ' Would generate a bit column For Yes/No fields and have a NULL constraint.
                            '************************************************************
                            Case "RuleBitColumnAllowsNull"
                                ' Only generate this violation IF the Rule selected is for the 
                                ' RuleBitColumnAllowsNull AND the column does not allow nulls
                                If objCol.IsAllow_Nulls Then
                                    strViolationDesc = "Column [" & objCol.Name & "](" & objCol.Datatype & ") allows NULL values"
                                End If

                                '************************************************************
                                ' case RuleCharNoNullAllowEmptyString:
                                ' don't consider tables with no primary keys
                                '************************************************************
                            Case "RuleCharNoNullAllowEmptyString"
                                ' Only generate this violation IF the rule selected is for the 
                                ' RuleCharNoNullAllowEmptyString 
                                ' AND column does not have a corresponding CHECK constraint equivalent

                                ' Following statement should find equiv. constraint even if ([colname]<>'' or <>'')
                                ' skip if this is a known table that we have an exception for
                                If objTable.Name = "EmployeeNotes" Then GoTo skipColumn

                                For Each objIdx In objCol.Indexes
                                    If objIdx.IsPrimaryKey _
                                        Or objIdx.IsUniqueConstraint Then
                                        GoTo skipColumn
                                    End If
                                Next

                                If objCol.ChildRelations.Count > 0 _
                                                                Or objCol.ParentRelations.Count > 0 Then

                                    GoTo skipColumn

                                End If

                                ' Here a nullable column is reported first, and a matching check
                                ' adds " and does not allow empty strings".
                                If objCol.IsAllow_Nulls Then
                                    strViolationDesc = "Column [" & objCol.Name & "] allows NULLs"
                                End If


                                For Each objConstraint In objTable.Constraints

                                    lngTempConstraintIdx = objConstraint.Text.IndexOf("[" & objCol.Name & "] <> ''")

                                    If lngTempConstraintIdx > 0 Then
                                        ' Desc has already been started, is this the first violation
                                        If strViolationDesc = String.Empty Then
                                            strViolationDesc = "Column [" & objCol.Name & "] does not allow empty strings"
                                        Else
                                            strViolationDesc &= " and does not allow empty strings"
                                        End If
                                        Exit For
                                    End If
                                Next
                                GoTo skipColumn

                                '************************************************************
                                ' case RuleCharAllowNullNoEmptyString:
                                ' don't consider tables with no primary keys
                                '************************************************************
                            Case "RuleCharAllowNullNoEmptyString"
                                ' Only generate this violation IF the rule selected is for the RuleCharAllowNullNoEmptyString 
                                ' and the column
                                ' has a corresponding CHECK constraint


                                ' Following statement should find equiv. constraint even if ([colname]<>'' or <>'')

                                If objTable.Name.ToLower = "employeenotes" Then
                                    GoTo skipColumn
                                End If

                                ' Don't assume there is a CHECK constraint for the primary key
                                ' skip if a primary key column
                                For Each objIdx In objCol.Indexes
                                    If objIdx.IsPrimaryKey _
                                        Or objIdx.IsUniqueConstraint Then
                                        GoTo skipColumn
                                    End If
                                Next

                                If objCol.ChildRelations.Count > 0 _
                                                                Or objCol.ParentRelations.Count > 0 Then

                                    GoTo skipColumn

                                End If

                                blnFoundCheckConstraints = False

                                For Each objConstraint In objTable.Constraints

                                    lngTempConstraintIdx = objConstraint.Text.IndexOf("[" & objCol.Name & "] <> ''")

                                    If lngTempConstraintIdx > 0 Then
                                        blnFoundCheckConstraints = True
                                        Exit For
                                    End If

                                Next

                                ' This is a violation if no check constraint exists with correcponding <> ''
                                If Not blnFoundCheckConstraints Then
                                    ' Column allows empty strings
                                    strViolationDesc = "Column [" & objCol.Name & "] allows empty strings"

                                End If

                                ' The NOT NULL phrase is added whether or not a check was found. A
                                ' NOT NULL column with the check still gets "Column [Code] does
                                ' not allow NULLs".
                                If Not objCol.IsAllow_Nulls Then
                                    If strViolationDesc = String.Empty Then
                                        strViolationDesc = "Column [" & objCol.Name & "] does not allow NULLs"
                                    Else
                                        strViolationDesc &= " and does not allow NULLs"
                                    End If
                                End If

                                '********************************************************************************
                                ' case RuleCharNoEmptyStringCheckConstraint:
                                ' The rule excludes the following table:
                                ' Employees (the Notes column)
                                ' in which case you can have blank strings
                                ' it also excludes primary keys and foreign keys
                                '********************************************************************************
                            Case "RuleCharNoEmptyStringCheckConstraint"

                                ' Don't assume there is a CHECK constraint for the primary key
                                ' skip if a primary key column
                                If objTable.Name = "EmployeeNotes" Then GoTo skipColumn

                                For Each objIdx In objCol.Indexes
                                    If objIdx.IsPrimaryKey _
                                        Or objIdx.IsUniqueConstraint Then
                                        GoTo skipColumn
                                    End If
                                Next

                                If objCol.ChildRelations.Count > 0 _
                                                                Or objCol.ParentRelations.Count > 0 Then

                                    GoTo skipColumn

                                End If

                                If objCol.IsAllow_Nulls Then

                                    blnFoundCheckConstraints = False

                                    For Each objConstraint In objTable.Constraints

                                        lngTempConstraintIdx = objConstraint.Text.IndexOf("[" & objCol.Name & "] <> ''")

                                        If lngTempConstraintIdx > 0 Then
                                            blnFoundCheckConstraints = True
                                            Exit For
                                        End If

                                    Next

                                    ' This is a violation if no check constraint exists with correcponding <> ''
                                    If Not blnFoundCheckConstraints Then
                                        ' Column allows empty string and nulls
                                        strViolationDesc = "Column [" & objCol.Name & "] allow Nulls and empty string"
                                    End If

                                End If
                        End Select

skipColumn:
                        If strViolationDesc <> String.Empty Then

                            ' Apostrophes in the table name and description are doubled for the
                            ' Access SQL literal, so "Dept's" becomes 'Dept''s'. objTable.ID and
                            ' CategoryID are inserted unquoted.
                            strSQL = "INSERT INTO tblReport (ObjectID, Name, CategoryID, " _
                            & "Summary, RuleID) " _
                            & "VALUES (" & objTable.ID & ",'" & Replace(objTable.Name, "'", "''") _
                            & "'," & CategoryID.ToString() & ", '" _
                            & Replace(strViolationDesc, "'", "''") & "','" & strRuleID & "')"

                            ' Insert the description and key pair into the report
                            clsLocalDataHandling.ModifyDataInAccessDB(strSQL, CommandType.Text)

                        End If

                    End If

                Next

            Next

            If IsUnitTest Then
                Dim strCountSql As String = "SELECT COUNT(*) FROM tblReport WHERE RuleID = ?"

                Dim cn As New System.Data.OleDb.OleDbConnection(gstrCnnStrAccessAuditorData)
                Try
                    cn.Open()
                    Dim cmd As New System.Data.OleDb.OleDbCommand(strCountSql, cn)
                    ' OleDb binds ? parameters by position, so the "@RuleID" name plays no part in
                    ' matching. A Nothing ruleId is passed as an empty string and matches only
                    ' rows with an empty RuleID.
                    cmd.Parameters.AddWithValue("@RuleID", If(ruleId, String.Empty))
                    Return New ReportGenerateResult(CInt(cmd.ExecuteScalar))

                Catch x As System.Data.OleDb.OleDbException
                    Console.WriteLine(x.ToString())
                Finally
                    cn.Close()
                End Try
            End If

            Cursor.Current = Cursors.Default
            Return Nothing

        End Function

    End Class

End Namespace
