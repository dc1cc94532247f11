' Audits the character data of every table in the current database for configured characters or,
' in full-word mode, comma-separated special words. ReportGenerate finds each table's char and
' text columns, builds LIKE predicates through MakeScript and runs a count per column, then one
' count per table with hits over all its columns. Hits go to the report table, which
' ScriptGenerate later turns into SELECT statements. LoadRuleOptions must run before either, since
' both read MyRuleOption. Stored options keep tab, line feed and carriage return as the Chr9,
' Chr10 and Chr13 tokens.
Option Compare Text
Public Class RuleCheckInvalidCharactersInData
    Inherits Rules.SQLAuditorRuleBase

    Private Enum EOptionField
        InvalidCharacterString
        SpecialWords
        IsTreatAsFullWord 'if true, search special words, or search special characters
    End Enum
    ''' <summary>
    ''' Written by ResetRuleOptions and used as the LoadRuleOptions fallback; it holds the stored
    ''' token form, which LoadRuleOptions turns into real tab, line feed and carriage return
    ''' characters.
    ''' </summary>
    Public Shared ReadOnly DefaultInvalidCharacters As String = String.Format("{0}{1}{2}{3}", Chr9, Chr10, Chr13, "口")
    Public Sub New()
        linkString = "," 'seperated by comma
    End Sub
    Public ReadOnly Property MyRuleOption() As Common.RuleCheckInvalidCharactersInDataOption
        Get
            Return m_ruleOption
        End Get
    End Property

    Public Overrides ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property WizardDescription() As String
        Get
            Return "Information"
        End Get
    End Property

    ''' <summary>
    ''' Returns one OR-joined predicate with a term for each column and each non-empty entry from
    ''' GetInvalidChars, or an empty string when no term is made. Example: columns {"Note"} and
    ''' entries {"a", "%"} give [Note] like '%a%' or [Note] like '%[%]%'.
    ''' </summary>
    Private Function MakeScript(ByVal tableName As String, ByVal tableColumnNames() As String) As String
        Dim invalidChars() As String = GetInvalidChars()
        Dim script As New System.Text.StringBuilder
        For Each columnName As String In tableColumnNames
            For Each chr As String In invalidChars
                ' Full-word mode yields empty entries for input such as "a,,b" or a trailing
                ' comma; skipping them before the append also keeps a dangling " or " out of the
                ' result.
                If chr = String.Empty OrElse chr.Length = 0 Then
                    Continue For
                End If
                If script.Length > 0 Then
                    script.Append(" or ")
                End If
                ' Goes through a placeholder because repeatedly replacing ' with '' would
                ' never end, as the result still contains '.
                ' [, % and _ are bracketed so LIKE matches them as plain characters.
                chr = chr.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]")
                While chr.IndexOf("'") >= 0
                    chr = chr.Replace("'", "[@@]")
                End While
                While chr.IndexOf("[@@]") >= 0
                    chr = chr.Replace("[@@]", "''")
                End While
                ' A ] in the column name is doubled inside the brackets, so x]y becomes [x]]y]; an
                ' entry O'K arrives here as O''K.
                script.Append(String.Format("[{0}] like '%{1}%'", Replace(columnName, "]", "]]"), chr))
            Next
        Next
        Return script.ToString
    End Function

    ''' <summary>
    ''' Builds the count query that ReportGenerate runs. Owner dbo and table T give select count(*)
    ''' from [dbo].[T] where ..., and an empty owner drops the [dbo]. prefix. An empty predicate
    ''' returns an empty string, which callers skip.
    ''' </summary>
    Private Function MakeScriptForReportGenerate(ByVal tableOwner As String, ByVal tableName As String, ByVal tableColumnNames() As String) As String
        Dim whereClause As String = MakeScript(tableName, tableColumnNames)
        If whereClause = String.Empty Then
            Return String.Empty
        End If
        Return String.Format("select count(*) from {2}[{0}] where {1}", Replace(tableName, "]", "]]"), whereClause, IIf(tableOwner = String.Empty, String.Empty, String.Format("[{0}].", Replace(tableOwner, "]", "]]"))))
    End Function
    ''' <summary>
    ''' Used by ScriptGenerate; tableName is inserted without brackets or escaping, so the caller
    ''' must pass a complete table reference.
    ''' </summary>
    Private Function MakeScriptForScriptGenerate(ByVal tableName As String, ByVal tableColumnNames() As String) As String
        Dim whereClause As String = MakeScript(tableName, tableColumnNames)
        If whereClause = String.Empty Then
            Return String.Empty
        End If
        Return String.Format("SELECT * FROM {0} WHERE {1}", tableName, whereClause)
    End Function

    ''' <summary>
    ''' Full-word mode splits SpecialWords on commas and trims each part, so "foo, bar" gives
    ''' {"foo","bar"}. Otherwise each character of InvalidCharacterString is its own entry, and an
    ''' empty string gives a zero-length array and so no predicate.
    ''' </summary>
    Private Function GetInvalidChars() As String()
        Dim invalidChars() As String
        If MyRuleOption.IsTreatAsFullWord Then
            invalidChars = MyRuleOption.SpecialWords.Split(","c)
            For i As Integer = 0 To invalidChars.Length - 1
                invalidChars(i) = invalidChars(i).Trim()
            Next
        Else
            Dim sInvalidCharacter As String = MyRuleOption.InvalidCharacterString
            ReDim invalidChars(sInvalidCharacter.Length - 1)
            For i As Integer = 0 To sInvalidCharacter.Length - 1
                invalidChars(i) = sInvalidCharacter.Chars(i)
            Next
        End If
        Return invalidChars
    End Function
    ''' <summary>
    ''' Selects schema rows for tableName whose data type ends in char or text (varchar, nchar,
    ''' ntext and so on), with quotes in the name doubled for the filter. Returns Nothing rather
    ''' than an empty array when none match, and ReportGenerate checks for that.
    ''' </summary>
    Private Function GetCharColumns(ByVal columnTable As RAD.Data.schemaColumnsDataSet.schemaColumnsDataTable, ByVal tableName As String) As String()
        Dim filter As String = String.Format("{0}='{1}' and ({2} like '%char' or {2} like '%text')", RAD.DatabaseSchema.schemaColumnsTable.ObjectName.ToString, Replace(tableName, "'", "''"), RAD.DatabaseSchema.schemaColumnsTable.DataType.ToString)
        Dim columns() As DataRow = columnTable.Select(filter)
        If columns.Length > 0 Then
            Dim columnNames(columns.Length - 1) As String
            Dim i As Integer = 0
            For Each col As RAD.Data.schemaColumnsDataSet.schemaColumnsRow In columns
                columnNames(i) = col.Name
                i = i + 1
            Next
            Return columnNames
        End If
        Return Nothing
    End Function

    Private Function GetColumnTable() As RAD.Data.schemaColumnsDataSet.schemaColumnsDataTable
        Dim service As New RAD.BusinessService.schemaColumnsService
        Dim ds As New RAD.Data.schemaColumnsDataSet
        service.GetAll(ds)
        Return ds.schemaColumns
    End Function
    ''' <summary>
    ''' Uses one connection for the whole run and closes it in Finally, even when a query throws.
    ''' </summary>
    Public Overrides Function ReportGenerate() As Common.ReportGenerateResult
        Dim db As Schema.SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim allColumnTable As RAD.Data.schemaColumnsDataSet.schemaColumnsDataTable = GetColumnTable()

        Dim cnnSQL As New SqlClient.SqlConnection(WorkingDatabaseSettings.CnnString)
        Dim cmdSQL As New SqlClient.SqlCommand
        Dim tableCount, recordCount As Integer
        tableCount = 0
        recordCount = 0
        Try
            If cnnSQL.State = ConnectionState.Closed Then cnnSQL.Open()
            cmdSQL.Connection = cnnSQL
            cmdSQL.CommandTimeout = WorkingDatabaseSettings.CommandTimeout
            cmdSQL.CommandType = CommandType.Text

            For Each tbl As Schema.SQLSchemaTable In db.Tables
                Dim columns() As String = GetCharColumns(allColumnTable, tbl.Name)
                If columns Is Nothing Then
                    Continue For
                End If
                Dim tableHit As Boolean = False
                For Each col As String In columns
                    ' Each column gets its own count so that the report row can name the column
                    ' and its hit count.
                    Dim cmdText As String = MakeScriptForReportGenerate(tbl.Owner, tbl.Name, New String() {col})
                    If cmdText = String.Empty Then
                        Continue For
                    End If
                    cmdSQL.CommandText = cmdText
                    Dim num As Integer = SQLAuditor.Common.IntegerHelper.Parse(cmdSQL.ExecuteScalar().ToString, 0)
                    If num > 0 Then
                        tableHit = True
                        InsertReportRow(tbl.ID, String.Format("{0}.{1}", tbl.Name, col), String.Format("{0} record(s)", num), String.Format("{0}[{1}]", IIf(tbl.Owner = String.Empty, String.Empty, String.Format("[{0}].", Replace(tbl.Owner, "]", "]]"))), Replace(tbl.Name, "]", "]]")), col)
                    End If
                Next
                If tableHit Then
                    ' Each table and each matching row is counted once for the summary.
                    tableCount += 1
                    ' This second query ORs the predicates of all the table's char columns, so a
                    ' row matching in two columns adds 1 to recordCount, not 2. Tables without
                    ' hits run no second query.
                    cmdSQL.CommandText = MakeScriptForReportGenerate(tbl.Owner, tbl.Name, columns)
                    recordCount += SQLAuditor.Common.IntegerHelper.Parse(cmdSQL.ExecuteScalar().ToString, 0)
                End If
            Next
        Finally
            If cnnSQL.State = ConnectionState.Open Then
                cnnSQL.Close()
            End If
        End Try
        ' RecordsAffected carries the number of tables with hits, while the summary also gives the
        ' de-duplicated row total.
        RuleReportGeneratedResult.RecordsAffected = tableCount
        RuleReportGeneratedResult.Summary = String.Format("{0} record(s) in {1} table(s)", recordCount, tableCount)
        Return RuleReportGeneratedResult
    End Function

    ''' <summary>
    ''' Rebuilds one SELECT per report row, using ParentName as the table reference and ObjectName
    ''' as the column. Each SELECT is preceded by a print statement of the row's name and summary.
    ''' </summary>
    Public Overrides Function ScriptGenerate() As String
        Dim script As SQLScript = GetSQLScriptBuilder()
        'Prepare
        script.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)

        Dim reportTable As RAD.Data.tblReportDataSet.tblReportDataTable = GetReportTable()
        For Each row As RAD.Data.tblReportDataSet.tblReportRow In reportTable.Rows
            script.AppendPrintStatement(String.Format("{0}: {1}", row.Name, row.Summary))
            script.Append(MakeScriptForScriptGenerate(row.ParentName, New String() {row.ObjectName}))
        Next
        'Append footer
        script.AppendFooter()
        Return script.ToString()
    End Function

    ''' <summary>
    ''' Keeps an existing option object and overwrites its fields from storage. Missing values fall
    ''' back to DefaultInvalidCharacters, the same special word that ResetRuleOptions writes, and
    ''' False.
    ''' </summary>
    Public Overrides Function LoadRuleOptions() As Boolean
        If MyRuleOption Is Nothing Then
            m_ruleOption = New Common.RuleCheckInvalidCharactersInDataOption()
        End If
        MyRuleOption.EnumRuleID = Common.ERuleID.RuleCheckInvalidCharactersInData
        MyRuleOption.InvalidCharacterString = RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.InvalidCharacterString, DefaultInvalidCharacters)
        MyRuleOption.InvalidCharacterString = MyRuleOption.InvalidCharacterString.Replace(Chr9, vbTab)
        MyRuleOption.InvalidCharacterString = MyRuleOption.InvalidCharacterString.Replace(Chr10, vbLf)
        MyRuleOption.InvalidCharacterString = MyRuleOption.InvalidCharacterString.Replace(Chr13, vbCr)
        MyRuleOption.SpecialWords = RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.SpecialWords, "口")
        ' CBool throws on text it cannot convert, such as a stored value that is neither a Boolean
        ' string nor a number.
        MyRuleOption.IsTreatAsFullWord = CBool(RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.IsTreatAsFullWord, CStr(False)))
        Return True
    End Function

    Public Overrides Function SaveRuleOptions() As Boolean
        ' Converts real tab, line feed and carriage return to tokens only for writing, then
        ' restores the in-memory string so the running rule still matches the real characters.
        ' Returns True only when an option object exists.
        If Not m_ruleOption Is Nothing Then
            'record the session values
            Dim sessionInvalidCharacters As String = MyRuleOption.InvalidCharacterString
            MyRuleOption.InvalidCharacterString = MyRuleOption.InvalidCharacterString.Replace(vbTab, Chr9)
            MyRuleOption.InvalidCharacterString = MyRuleOption.InvalidCharacterString.Replace(vbLf, Chr10)
            MyRuleOption.InvalidCharacterString = MyRuleOption.InvalidCharacterString.Replace(vbCr, Chr13)
            'save to the file
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.InvalidCharacterString, MyRuleOption.InvalidCharacterString)
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.SpecialWords, MyRuleOption.SpecialWords)
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.IsTreatAsFullWord, MyRuleOption.IsTreatAsFullWord)
            'restore the session values
            MyRuleOption.InvalidCharacterString = sessionInvalidCharacters
            ' The description lists the special words or the characters, whichever mode is active.
            ScriptActionDescription = String.Format("Run this script to report {1} ({0}) in the character data", IIf(MyRuleOption.IsTreatAsFullWord, MyRuleOption.SpecialWords, MyRuleOption.InvalidCharacterString), IIf(MyRuleOption.IsTreatAsFullWord, "Special Words", "Invalid Characters"))
            Return True
        End If
    End Function

    ''' <summary>
    ''' Writes the defaults to storage first, then reloads them so MyRuleOption matches.
    ''' MyRuleOption must already exist, because its EnumRuleID is read.
    ''' </summary>
    Public Overrides Sub ResetRuleOptions()
        RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.InvalidCharacterString, DefaultInvalidCharacters)
        RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.SpecialWords, "口")
        RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.IsTreatAsFullWord, False)
        LoadRuleOptions()
    End Sub
End Class
