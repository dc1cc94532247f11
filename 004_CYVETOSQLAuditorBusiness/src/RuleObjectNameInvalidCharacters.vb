' Flags tables, columns, views, triggers and stored procedures in the current database whose names
' contain disallowed characters, and builds a T-SQL script that renames them. FindInvalidCharacter
' decides what is disallowed: either anything other than letters, digits and underscore, or any
' character from a configured set. Both ReportGenerate and ScriptGenerate rely on it. The options
' live in a RuleObjectInvalidCharactersOption that LoadRuleOptions creates, so LoadRuleOptions
' must run before any other member reads MyRuleOption. During script generation the database's
' name registry is updated after each rename, so later objects are checked against names already
' claimed earlier in the same script.
Option Compare Text
Option Explicit On
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema

Partial Public Class RuleObjectNameInvalidCharacters
    Inherits Rules.SQLAuditorRuleBase

    ''' <summary>
    ''' Keys for the stored option fields, passed to RuleOptionsManager for reads and writes;
    ''' changing a member changes which stored value is used.
    ''' </summary>
    Private Enum EOptionField
        InvalidCharacterString
        IsOnlyAphlanumericOnly
        ObjectSelected
    End Enum
    ''' <summary>
    ''' The member names, lowercased, are the tokens written into and searched for in the stored
    ''' ObjectSelected list, so renaming a member stops older saved selections from matching.
    ''' </summary>
    Private Enum EOptionField_ObjectSelected
        Table
        View
        Trigger
        StoreProcedure
        Column
    End Enum
    ''' <summary>
    ''' Used as the custom character set when no value is stored, and on reset; it applies only when
    ''' alphanumeric-only mode is off.
    ''' </summary>
    Public Shared ReadOnly DefaultInvalidCharacters As String = " !@#$%^&*()-+=[]{};:'"",.<>/?\|`~"

#Region "Property"
    Public Sub New()
        ' The {0} placeholder receives the string of offending characters found in a name, and
        ' linkString separates the kinds saved in the ObjectSelected list.
        summaryFormat = "Invilid character(s) ""{0}"" in the object name"
        linkString = ","
    End Sub

    Public ReadOnly Property MyRuleOption() As RuleObjectInvalidCharactersOption
        Get
            ' A direct cast of the base option field; it fails if the field holds another option
            ' type and gives Nothing before LoadRuleOptions has run.
            Return CType(m_ruleOption, RuleObjectInvalidCharactersOption)
        End Get
    End Property

    Public Overrides ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return MyRuleOption.IsGenerateScript
        End Get
    End Property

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
#End Region

    'This function will find invalid character in the name
    Private Function FindInvalidCharacter(ByVal objectName As String) As String
        Dim result As String = String.Empty
        ' Every offending character is appended in the order it appears, and repeats are kept; for
        ' example "my-table 1" in alphanumeric mode yields "- " (hyphen, then space).
        For mychar As Integer = 0 To objectName.Length - 1
            If MyRuleOption.IsOnlyAlphanumericValid Then
                ' Underscore counts as valid here, and Char.IsLetterOrDigit also accepts non-ASCII
                ' letters and digits.
                If Not Char.IsLetterOrDigit(objectName(mychar)) AndAlso (objectName(mychar) <> "_"c) Then
                    result &= objectName(mychar)
                End If
            Else
                ' In custom mode a character is flagged only if it occurs in the configured set;
                ' an empty set flags nothing.
                If MyRuleOption.InvalidCharacterString.IndexOf(objectName(mychar)) >= 0 Then
                    result &= objectName(mychar)
                End If
            End If
        Next
        ' An empty result means the name passes, and callers test for exactly that.
        Return result

    End Function

    'This function will remove a set of characters or the invalid character from the name
    Private Function RemoveInvalidCharacter(ByVal name As String, ByVal invalid As String) As String
        ' Every occurrence of each listed character is removed, so "my-table 1" with invalid "- "
        ' becomes "mytable1"; a name made only of invalid characters becomes an empty string.
        For Each invalidchar As Char In invalid
            name = name.Replace(invalidchar.ToString, String.Empty)
        Next
        Return name
    End Function

    Private Shared Function SqlLiteral(ByVal value As String) As String
        ' Doubles single quotes so the value can sit inside a T-SQL string literal, e.g. O'Brien
        ' becomes O''Brien.
        Return value.Replace("'", "''")
    End Function

    ' This function will generate the script of rename.
    Private Sub MakeScript(ByRef script As SQLScript, ByVal enumObject As EDatabaseObject, ByVal oldName As String, ByVal newName As String, Optional ByVal generateScript As Boolean = True)
        ' With generateScript False, only print statements are written, telling the user the
        ' new name is taken. The old name goes into sp_rename bracketed, the new name unbracketed.
        script.AppendComment(String.Format("{0}: [{1}]", enumObject.ToString, oldName))
        script.AppendPrintStatement(String.Format("Renaming {0} [{1}] to [{2}]", enumObject.ToString, oldName, newName))
        If generateScript Then
            ' Emitted as a commented-out line, so the dependency check is only a hint for whoever
            ' runs the script.
            script.AppendLine(String.Format("--EXEC sp_depends '{0}'", SqlLiteral(oldName)))
            ' A ']' in the old name is doubled before bracketing, so "a]b" becomes "[a]]b]", and
            ' the result is then quote-escaped for the literal.
            script.AppendLine(String.Format("EXEC sp_rename '{0}', '{1}'", SqlLiteral("[" & oldName.Replace("]", "]]") & "]"), SqlLiteral(newName)))
        Else
            script.AppendPrintStatement(String.Format("There is already a {0} named [{1}], please rename [{2}] manually.", enumObject.ToString, newName, oldName))
        End If
    End Sub

#Region " ReportGenerate "
    Public Overrides Function ReportGenerate() As ReportGenerateResult
        ' The rule always works on the database currently selected on the current server.
        Dim database As CYVETO.SQLAuditor.Business.Schema.SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim invalid As String
        If MyRuleOption.IsTableSelected Then
            For Each table As SQLSchemaTable In database.Tables
                invalid = FindInvalidCharacter(table.Name)
                If invalid <> String.Empty Then
                    ' Only table and stored procedure rows carry the object's ID; the other kinds
                    ' pass 0.
                    InsertReportRow(table.ID, String.Format("{0} - {1}", CYVETO.SQLAuditor.Common.EDatabaseObject.Table.ToString, table.Name), String.Format(Me.summaryFormat, invalid))
                End If
            Next
        End If
        If MyRuleOption.IsColumnSelected Then
            For Each table As SQLSchemaTable In database.Tables
                For Each column As SQLSchemaColumn In table.Columns
                    invalid = FindInvalidCharacter(column.Name)
                    If invalid <> String.Empty Then
                        ' Columns get an extra hint naming the management application, because the
                        ' script side only prints instructions for columns and never renames them.
                        InsertReportRow(0, String.Format("Column - [{0}].[{1}]", table.Name, column.Name), String.Format(Me.summaryFormat, invalid) & String.Format(", please rename it in {0}", CYVETO.SQLAuditor.Common.Configuration.SQLServerManagementApplicationName))

                    End If
                Next
            Next
        End If
        If MyRuleOption.IsViewSelected Then
            For Each view As SQLSchemaView In database.Views
                invalid = FindInvalidCharacter(view.Name)
                If invalid <> String.Empty Then
                    InsertReportRow(0, String.Format("{0} - {1}", CYVETO.SQLAuditor.Common.EDatabaseObject.View.ToString, view.Name), String.Format(Me.summaryFormat, invalid))
                End If
            Next
        End If
        If MyRuleOption.IsTriggerSelected Then
            For Each trigger As SQLSchemaTrigger In database.Triggers
                invalid = FindInvalidCharacter(trigger.Name)
                If invalid <> String.Empty Then
                    ' The trigger's owning object is included so triggers with the same name on
                    ' different objects can be told apart.
                    InsertReportRow(0, String.Format("{0} - {1} for {2}", CYVETO.SQLAuditor.Common.EDatabaseObject.Trigger.ToString, trigger.Name, trigger.TriggerForObject), String.Format(Me.summaryFormat, invalid))
                End If
            Next
        End If
        If MyRuleOption.IsSPSelected Then
            For Each sp As SQLSchemaStoredProcedure In database.StoredProcedures
                invalid = FindInvalidCharacter(sp.Name)
                If invalid <> String.Empty Then
                    InsertReportRow(sp.ID, String.Format("{0} - {1}", CYVETO.SQLAuditor.Common.EDatabaseObject.StoredProcedure.ToString, sp.Name), String.Format(Me.summaryFormat, invalid))
                End If
            Next
        End If
    End Function
#End Region

#Region " ScriptGenerate "

    Public Overrides Function ScriptGenerate() As String
        Dim script As SQLScript = Me.GetSQLScriptBuilder()
        ' ScriptActionDescription is set by SaveRuleOptions, so the header text reflects the last
        ' saved options.
        script.AppendHeader(Me.RuleTitle, ScriptActionDescription)
        Dim database As CYVETO.SQLAuditor.Business.Schema.SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim invalid As String
        Dim newName As String
        'NOT REALLY RECCOMENDED TO REMOVE INVALID CHARCETERS FROM SOP IN MSSQL2005
        If MyRuleOption.IsTableSelected Then
            For Each table As SQLSchemaTable In database.Tables
                invalid = FindInvalidCharacter(table.Name)
                If invalid <> String.Empty Then
                    newName = RemoveInvalidCharacter(table.Name, invalid)
                    ' Checking the stripped name against the registry keeps two objects that strip
                    ' to the same name from both being renamed to it; the second one is only
                    ' reported.
                    If database.FindObjectName(EDatabaseObject.Table, newName) Then
                        MakeScript(script, EDatabaseObject.Table, table.Name, newName, False)
                    Else
                        MakeScript(script, EDatabaseObject.Table, table.Name, newName)
                        ' Registering the new name and dropping the old one straight away lets
                        ' later objects in this loop see the collision.
                        database.AddObjectName(EDatabaseObject.Table, newName)
                        database.RemoveObjectName(EDatabaseObject.Table, table.Name)
                    End If
                End If
            Next
        End If
        If MyRuleOption.IsColumnSelected Then
            For Each table As SQLSchemaTable In database.Tables
                For Each column As SQLSchemaColumn In table.Columns
                    invalid = FindInvalidCharacter(column.Name)
                    If invalid <> String.Empty Then
                        ' Columns are never renamed by the script, only listed for manual
                        ' renaming.
                        script.AppendPrintStatement(String.Format("Rename [{0}][{1}] in in ‘SQL Server Management Studio’ (for SQL 2005) or ‘SQL Server Enterprise Manager’ (for SQL 2000) .", table.Name, column.Name))
                    End If
                Next
            Next
        End If

        If MyRuleOption.IsViewSelected Then
            For Each view As SQLSchemaView In database.Views
                invalid = FindInvalidCharacter(view.Name)
                If invalid <> String.Empty Then
                    newName = RemoveInvalidCharacter(view.Name, invalid)
                    If database.FindObjectName(EDatabaseObject.View, newName) Then
                        MakeScript(script, EDatabaseObject.View, view.Name, newName, False)
                    Else
                        ' Views are dropped and recreated under the new name rather than renamed
                        ' in place; the drop script is taken while Name still holds the old name.
                        script.Append(view.Script(CYVETO.SQLAuditor.Business.Schema.SQLScriptType.Drop))
                        ' The old name is kept in NameInSQLScript before Name changes, and the
                        ' registry removal below reads it back, so these steps must stay in this
                        ' order.
                        view.NameInSQLScript = view.Name
                        ' The change is made to the in-memory view object and stays in effect
                        ' after this method returns.
                        view.Name = newName
                        script.Append(view.Script(CYVETO.SQLAuditor.Business.Schema.SQLScriptType.Create))
                        database.AddObjectName(EDatabaseObject.View, newName)
                        database.RemoveObjectName(EDatabaseObject.View, view.NameInSQLScript)
                    End If
                End If
            Next
        End If
        If MyRuleOption.IsTriggerSelected Then
            For Each trigger As SQLSchemaTrigger In database.Triggers
                invalid = FindInvalidCharacter(trigger.Name)
                If invalid <> String.Empty Then
                    newName = RemoveInvalidCharacter(trigger.Name, invalid)
                    ' Triggers are not checked against the registry, so each one always gets a
                    ' full rename script.
                    MakeScript(script, EDatabaseObject.Trigger, trigger.Name, newName)
                End If
            Next
        End If
        If MyRuleOption.IsSPSelected Then
            For Each sp As SQLSchemaStoredProcedure In database.StoredProcedures
                invalid = FindInvalidCharacter(sp.Name)
                If invalid <> String.Empty Then
                    newName = RemoveInvalidCharacter(sp.Name, invalid)

                    ' Same collision handling as tables: a taken name produces only manual-rename
                    ' messages, otherwise a rename is scripted and the registry updated.
                    If database.FindObjectName(EDatabaseObject.StoredProcedure, newName) Then
                        MakeScript(script, EDatabaseObject.StoredProcedure, sp.Name, newName, False)
                    Else
                        MakeScript(script, EDatabaseObject.StoredProcedure, sp.Name, newName)
                        database.AddObjectName(EDatabaseObject.StoredProcedure, newName)
                        database.RemoveObjectName(EDatabaseObject.StoredProcedure, sp.Name)
                    End If
                End If
            Next
        End If
        script.AppendFooter()
        Return script.ToString
    End Function
#End Region


#Region "Cached Rule Options"
    Public Overrides Function LoadRuleOptions() As Boolean
        ' A fresh option object replaces any earlier one, so values not read back from storage
        ' below return to their defaults.
        m_ruleOption = New RuleObjectInvalidCharactersOption
        MyRuleOption.EnumRuleID = CYVETO.SQLAuditor.Common.ERuleID.RuleObjectNameInvalidCharacters
        ' The stored value is text converted with CBool; when nothing is stored, the default
        ' "True" turns on alphanumeric-only mode.
        MyRuleOption.IsOnlyAlphanumericValid = CBool(RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.IsOnlyAphlanumericOnly, CStr(True)))
        MyRuleOption.InvalidCharacterString = RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.InvalidCharacterString, DefaultInvalidCharacters)
        ' Lowercased so the lowercase enum names below match whatever case was stored.
        Dim objectsSelected As String = RuleOptionsManager.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.ObjectSelected, String.Empty).ToLower
        ' An empty stored list means every kind is checked, so saving with no kind selected reads
        ' back as all selected.
        If objectsSelected = String.Empty Then
            MyRuleOption.IsTableSelected = True
            MyRuleOption.IsViewSelected = True
            MyRuleOption.IsTriggerSelected = True
            MyRuleOption.IsSPSelected = True
            MyRuleOption.IsColumnSelected = True
        Else
            ' Each kind is on when its token appears anywhere in the stored list, so the separator
            ' and the order of tokens do not matter.
            MyRuleOption.IsTableSelected = objectsSelected.IndexOf(EOptionField_ObjectSelected.Table.ToString.ToLower) >= 0
            MyRuleOption.IsViewSelected = objectsSelected.IndexOf(EOptionField_ObjectSelected.View.ToString.ToLower) >= 0
            MyRuleOption.IsTriggerSelected = objectsSelected.IndexOf(EOptionField_ObjectSelected.Trigger.ToString.ToLower) >= 0
            MyRuleOption.IsSPSelected = objectsSelected.IndexOf(EOptionField_ObjectSelected.StoreProcedure.ToString.ToLower) >= 0
            MyRuleOption.IsColumnSelected = objectsSelected.IndexOf(EOptionField_ObjectSelected.Column.ToString.ToLower) >= 0
        End If

        ' Always set on load, which makes CanGenerateScript true for this rule.
        MyRuleOption.IsGenerateScript = True

        Return True
    End Function

    Public Overrides Function SaveRuleOptions() As Boolean
        If Not m_ruleOption Is Nothing Then
            ' InvalidCharacterString is saved even in alphanumeric-only mode, so switching modes
            ' does not lose the custom set.
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.InvalidCharacterString, MyRuleOption.InvalidCharacterString.ToString)
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.IsOnlyAphlanumericOnly, MyRuleOption.IsOnlyAlphanumericValid)
            Dim objectsSelected As String = String.Empty
            If MyRuleOption.IsTableSelected Then
                ' Builds a list such as "Table,View,Column"; Column is added last and gets no
                ' trailing separator.
                objectsSelected &= EOptionField_ObjectSelected.Table.ToString() & Me.linkString
            End If
            If MyRuleOption.IsViewSelected Then
                objectsSelected &= EOptionField_ObjectSelected.View.ToString() & Me.linkString
            End If
            If MyRuleOption.IsTriggerSelected Then
                objectsSelected &= EOptionField_ObjectSelected.Trigger.ToString() & Me.linkString
            End If
            If MyRuleOption.IsSPSelected Then
                objectsSelected &= EOptionField_ObjectSelected.StoreProcedure.ToString() & Me.linkString
            End If
            If MyRuleOption.IsColumnSelected Then
                objectsSelected &= EOptionField_ObjectSelected.Column.ToString()
            End If
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.ObjectSelected, objectsSelected)
            ' Also refreshes the text that ScriptGenerate puts in its header: either "Alphanumeric
            ' only" or the custom character set.
            Me.ScriptActionDescription = String.Format("Run this script to remove invalid characters ({0}) from object identifiers", IIf(MyRuleOption.IsOnlyAlphanumericValid, "Alphanumeric only", MyRuleOption.InvalidCharacterString))
            Return True
        End If

    End Function


    Public Overrides Sub ResetRuleOptions()
        ' Writes through MyRuleOption, so LoadRuleOptions must already have created the option
        ' object; the settings are then saved at once.
        MyRuleOption.IsOnlyAlphanumericValid = True
        MyRuleOption.InvalidCharacterString = DefaultInvalidCharacters
        MyRuleOption.IsSPSelected = True
        MyRuleOption.IsTableSelected = True
        MyRuleOption.IsColumnSelected = True
        MyRuleOption.IsViewSelected = True
        MyRuleOption.IsTriggerSelected = True
        SaveRuleOptions()
    End Sub
#End Region


End Class
