' Checks each table of the current database for a column named by LastModifiedColumnName and
' scripts its addition. ReportGenerate writes one report row per table lacking the column.
' GenerateScriptLastModified emits an ALTER TABLE for each table that needs the column, optionally
' followed by an update trigger from GetUpdateTriggerScript that stamps the column with getdate().
' Option Compare Text makes the = and <> string tests below ignore case. Running a script marks
' the table schema stale through ScriptHasBeenRun, and IsRefreshRequired then reports it.
Option Compare Text

Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules
Public Class RuleTableMissingLastModified
    Inherits SQLAuditorRuleBase

    'Declarations
    Dim m_LastModifiedColumnName As String = LastModified_COLUMN_NAME_DEFAULT

#Region " Properties "

    ''' <summary>
    ''' Starts as LastModified_COLUMN_NAME_DEFAULT. The script, trigger and report methods all read
    ''' it, so it must be set before any of them is called.
    ''' </summary>
    Public Property LastModifiedColumnName() As String
        Get
            Return m_LastModifiedColumnName
        End Get
        Set(ByVal Value As String)
            m_LastModifiedColumnName = Value
        End Set
    End Property

#End Region

#Region " Core Helper Methods - DO NOT CHANGE "

    'Don't change the following method
    Public Function GenerateScriptLastModified(Optional ByVal pstrTableName As String = "", Optional ByVal isAddUpdateTrigger As Boolean = False) As String

        ' With pstrTableName empty, every table lacking the column is scripted. With a name, only
        ' that table is scripted, and its columns are not checked for an existing one.
        Dim tableCurr As SQLSchemaTable
        Dim blnHasLastModifiedColumn As Boolean 'Contains if the table is missing the LastModified column
        Dim columnCurr As SQLSchemaColumn
        Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim intCount As Integer = 0
        Dim sb As SQLScript = GetSQLScriptBuilder()
        ' Read once so that the whole script uses a single column name.
        Dim strLastModifiedCol As String = LastModifiedColumnName

        'Set cursor to the wait cursor.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'Script the comment
        sb.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)

        For Each tableCurr In db.Tables
            'Cycle through the columns of the table and look for column
            '[strLastModifiedCol]
            blnHasLastModifiedColumn = True
            If pstrTableName <> String.Empty Then
                If tableCurr.Name <> pstrTableName Then
                    blnHasLastModifiedColumn = False
                End If
            Else
                For Each columnCurr In tableCurr.Columns
                    If columnCurr.Name = strLastModifiedCol Then
                        blnHasLastModifiedColumn = False
                        Exit For
                    End If
                Next
            End If

            If blnHasLastModifiedColumn = True Then
                sb.AppendComment("Table: [" & tableCurr.Name & "]")
                sb.AppendPrintStatement("Adding " & strLastModifiedCol & " Column [" & strLastModifiedCol & "] to table [" & tableCurr.Name & "]")
                sb.Append("ALTER TABLE [" & tableCurr.Owner & "].[" & tableCurr.Name & "]")
                sb.AppendNewLine()
                ' NOT NULL with a getdate() default lets SQL Server fill the existing rows. The
                ' constraint name always ends in _LastModified whatever the column is called;
                ' table Orders gives DF_Orders_LastModified.
                sb.Append(vbTab & String.Format("ADD [{0}] DateTime NOT NULL CONSTRAINT [DF_{1}_LastModified] DEFAULT (getdate())", strLastModifiedCol, tableCurr.Name))
                sb.AppendNewLine()
                ' GO ends the batch, so the trigger script that follows starts in its own batch,
                ' as CREATE TRIGGER requires.
                sb.Append("GO")
                sb.AppendNewLine()
                If isAddUpdateTrigger = True Then
                    sb.AppendPrintStatement("Adding update trigger for Column [" & strLastModifiedCol & "] to table [" & tableCurr.Name & "]")
                    sb.Append(GetUpdateTriggerScript(tableCurr))
                    sb.AppendNewLine()
                    sb.Append("GO")
                    sb.AppendNewLine()
                End If
                intCount += 1
            End If
        Next
        ' intCount holds the number of tables scripted and fills the closing summary; zero yields
        ' the no-table comment instead.
        If intCount > 0 Then
            sb.AppendPrintStatement(String.Format(LastModifiedSCRIPT_MANYTABLES, intCount))
        Else
            sb.AppendComment(LastModifiedSCRIPT_NOTABLE)
        End If
        sb.AppendFooter()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Builds the join between the table and the deleted pseudo-table. It uses the key columns when
    ''' there are any, and otherwise every column whose type is not text, ntext or xml, since those
    ''' can't be compared with =.
    ''' </summary>
    Private Function GetUpdateTriggerScript(ByVal tableCurr As SQLSchemaTable) As String
        Dim strID As String = String.Empty
        Dim strCol As String = String.Empty
        Dim strAnd As String = " and "
        Dim strInsertedOrDeleted As String = "deleted"
        Dim strColTemplate As String = "[{0}].[{1}]=" & strInsertedOrDeleted & ".[{1}]"
        Dim hasID As Boolean = False
        Dim rtnTrgScript As String

        For intCount As Integer = 0 To tableCurr.Columns.Count - 1
            With CType(tableCurr.Columns(intCount), SQLSchemaColumn)
                If .IsKey = True Then
                    hasID = True
                    If strID <> String.Empty Then
                        strID += strAnd
                    End If
                    ' A key OrderID on table Orders adds [Orders].[OrderID]=deleted.[OrderID], and
                    ' successive parts are joined with " and ".
                    strID += String.Format(strColTemplate, tableCurr.Name, .Name)
                    ' An identity key ends the whole loop, so later columns join neither list, and
                    ' the join rests on the keys met up to that point.
                    If .IsIdentity = True Then
                        Exit For
                    End If
                End If
                If .Datatype.ToLower <> "ntext" AndAlso _
                    .Datatype.ToLower <> "text" AndAlso _
                    .Datatype.ToLower <> "xml" Then
                    If strCol <> String.Empty Then
                        strCol += strAnd
                    End If
                    strCol += String.Format(strColTemplate, tableCurr.Name, .Name)
                End If
            End With
        Next

        ' Table Orders with column LastModified gives trg_Orders_LastModified_Update.
        Dim strTrgName As String = String.Format("trg_{0}_{1}_Update", tableCurr.Name, LastModifiedColumnName)
        ' Drops any trigger of that name first, then recreates it. GO separates the two steps
        ' because CREATE TRIGGER must open its batch.
        Dim strTrgScriptTemplate As String = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[{0}]') and OBJECTPROPERTY(id, N'IsTrigger') = 1)" & _
                                            Environment.NewLine & _
                                            vbTab & "DROP TRIGGER [dbo].[{0}]" & Environment.NewLine & _
                                            "GO" & Environment.NewLine & _
                                            "CREATE TRIGGER [{0}] ON [" & tableCurr.Owner & "].[{1}] FOR Update" & Environment.NewLine & _
                                            "AS" & Environment.NewLine & _
                                            "BEGIN" & Environment.NewLine & _
                                            vbTab & "Update [" & tableCurr.Owner & "].[{1}] Set [{2}] = getdate() from [" & tableCurr.Owner & "].[{1}] INNER JOIN {4} ON {3}" & Environment.NewLine & _
                                            "END"

        ' The placeholders are {0} trigger name, {1} table, {2} stamped column, {3} join condition
        ' and {4} deleted. hasID picks the key list over the column list.
        rtnTrgScript = String.Format(strTrgScriptTemplate, strTrgName, tableCurr.Name, LastModifiedColumnName, IIf(hasID, strID, strCol), strInsertedOrDeleted)
        Return rtnTrgScript
    End Function

    ''' <summary>
    ''' Flags a table when no column name matches LastModifiedColumnName ignoring case. Matching is
    ''' by name only.
    ''' </summary>
    Public Overrides Function ReportGenerate() As CYVETO.SQLAuditor.Common.ReportGenerateResult

        Dim tableCurr As SQLSchemaTable
        Dim blnNoLastModified As Boolean 'Contains if the table has a LastModified column
        Dim columnCurr As SQLSchemaColumn
        Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim strReturnMessage As String


        For Each tableCurr In db.Tables
            blnNoLastModified = True
            'Cycle through the columns of the table and look for column LastModified
            For Each columnCurr In tableCurr.Columns
                If columnCurr.Name.ToLower = LastModifiedColumnName.ToLower Then
                    blnNoLastModified = False
                    Exit For
                End If
            Next
            If blnNoLastModified = True Then
                strReturnMessage = String.Format("Table [{0}] does not have [{1}] column with DateTime data type", tableCurr.Name, LastModifiedColumnName)
                ' Single quotes in the name and message are doubled before being spliced into the
                ' INSERT text, and the numeric ids go in unquoted.
                Dim strSql As String = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) VALUES (" & tableCurr.ID & ",'" & Replace(tableCurr.Name, "'", "''") & "'," & CategoryID.ToString & ", '" & Replace(strReturnMessage, "'", "''") & "','" & strRuleID & "')"

                'Insert the result in the Access report db
                Call clsLocalDataHandling.ModifyDataInAccessDB(strSql, CommandType.Text)
            End If
        Next
    End Function

    ''' <summary>
    ''' Emits only a pointer comment, because the actual script comes from
    ''' GenerateScriptLastModified.
    ''' </summary>
    Public Overrides Function ScriptGenerate() As String
        Dim sb As SQLScript = GetSQLScriptBuilder()
        sb.AppendComment("Use LastModified Wizard to generate script")
        Return sb.ToString()
    End Function

#End Region

#Region " Core Wizard methods to change "

    Public Overrides ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property WizardDescription() As String
        Get
            Return "LastModified Generator"
        End Get
    End Property

    ''' <summary>
    ''' Marks only the table collection stale, so the next IsRefreshRequired call returns True.
    ''' </summary>
    Public Overrides Sub ScriptHasBeenRun()
        'Set the Tables Is current to false
        Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        db.Tables.IsSchemaCurrent = False
    End Sub

    Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Returns False only when both the database and its table list are marked current.
    ''' </summary>
    Public Overrides Function IsRefreshRequired() As Boolean
        Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        If db.IsSchemaCurrent = True AndAlso db.Tables.IsSchemaCurrent = True Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region

End Class
End Namespace
