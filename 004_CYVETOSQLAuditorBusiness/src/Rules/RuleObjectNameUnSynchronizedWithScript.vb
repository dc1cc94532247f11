Option Compare Text

Imports CYVETO.SQLAuditor.Common.Constants
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.MetaData
Imports CYVETO.SQLAuditor.Business.Schema


Namespace Rules
    ''' <summary>
    ''' Compares each procedure's, view's and trigger's stored Name with NameInSQLScript, the name
    ''' inside its script. Mismatches are reported, and the generated script drops and recreates
    ''' each one.
    ''' </summary>
    Public Class RuleObjectNameUnsynchronizedWithScript
        Inherits SQLAuditorRuleBase

#Region "1. Rule Description, Title and  Options "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Determine if the a script can be generated for the rule
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Overrides ReadOnly Property CanGenerateScript() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Determine if the rule can be executed in unregistered mode. If the rule
        ''' has lots of options than we limit the number of options to 2 in unregistered
        ''' mode so that options other than the above 2 will be disabled and will no
        ''' longer be saved
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
            Get
                Return True
            End Get
        End Property

#End Region

#Region "2. Editing Script (if needed!)"
        'Used to document the data level change the wizard will enforce
        'Set to string.empty if the rule can not be fixed with a script

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' WizardDescription - Stores the description for the wizard
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Overrides ReadOnly Property WizardDescription() As String
            Get
                Return String.Empty
            End Get
        End Property

#End Region

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Generate the report data, called when we load the report data
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Overrides Function ReportGenerate() As ReportGenerateResult

            Dim sSQL As String
            Dim objCurrentDB As SQLSchemaDatabase
            objCurrentDB = CYVETOGeneral.SQLServerCurr.Databases.Current

            Dim objProceduresOutOfSync As SQLSchemaStoredProcedure
            Dim sNotInsync As String
            Dim sSummary As String
            ' System procedures are skipped here and in ScriptGenerate, so they never appear in
            ' the report or the script.
            For Each objProceduresOutOfSync In objCurrentDB.StoredProcedures

                'If sys.procedure we will not alter its name so don't consider it out of sync
                If IsSystemStoreProcedure(objProceduresOutOfSync.Name) Then
                    Continue For
                End If

                ' A procedure is reported when the trimmed names differ, ignoring case under
                ' Option Compare Text, the script name contains no "dbo." anywhere, and the
                ' script name is not the "Owner.Name" form. For
                ' example, "GetOrders" against "dbo.GetOrder" is not reported, while "GetOrders"
                ' against "GetOrder" is.
                If objProceduresOutOfSync.Name.Trim <> objProceduresOutOfSync.NameInSQLScript.Trim And InStr(objProceduresOutOfSync.NameInSQLScript, "dbo.", CompareMethod.Text) = 0 And _
                    objProceduresOutOfSync.NameInSQLScript <> String.Format("{0}.{1}", objProceduresOutOfSync.Owner, objProceduresOutOfSync.Name) Then
                    sSummary = "Stored Procedure object name [" & objProceduresOutOfSync.Name & "] does not match name [" & objProceduresOutOfSync.NameInSQLScript & "] in SQL script"
                    ' Single quotes are doubled so names and summaries containing ' stay valid
                    ' Access string literals. Procedure rows carry the real ID.
                    sSQL = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) VALUES (" & objProceduresOutOfSync.ID & ",'" & Replace(objProceduresOutOfSync.Name, "'", "''") & "'," & CategoryID.ToString() & ", '" & Replace(sSummary, "'", "''") & "','" & strRuleID & "')"

                    clsLocalDataHandling.ModifyDataInAccessDB(sSQL, CommandType.Text)
                End If
            Next

            Dim objViewOutOfSync As SQLSchemaView
            For Each objViewOutOfSync In objCurrentDB.Views

                If Not objViewOutOfSync.Name.Trim = objViewOutOfSync.NameInSQLScript.Trim And InStr(objViewOutOfSync.NameInSQLScript, "dbo.", CompareMethod.Text) = 0 And _
                    objViewOutOfSync.NameInSQLScript <> String.Format("{0}.{1}", objViewOutOfSync.Owner, objViewOutOfSync.Name) Then
                    sSummary = "View object name [" & objViewOutOfSync.Name & "] does not match name [" & objViewOutOfSync.NameInSQLScript & "] in SQL script"
                    '' entered a temp hard coded objectID to insert
                    sSQL = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) VALUES (" & 0 & ",'" & Replace(objViewOutOfSync.Name, "'", "''") & "'," & CategoryID.ToString() & ", '" & Replace(sSummary, "'", "''") & "','" & strRuleID & "')"

                    clsLocalDataHandling.ModifyDataInAccessDB(sSQL, CommandType.Text)
                End If
            Next

            Dim objTriggerOutOfSync As SQLSchemaTrigger
            For Each objTriggerOutOfSync In objCurrentDB.Triggers

                ' Unlike procedures and views, trigger names are compared without Trim, so
                ' trailing spaces alone count as a mismatch.
                If objTriggerOutOfSync.Name <> objTriggerOutOfSync.NameInSQLScript And InStr(objTriggerOutOfSync.NameInSQLScript, "dbo.", CompareMethod.Text) = 0 And _
                    objTriggerOutOfSync.NameInSQLScript <> String.Format("{0}.{1}", objTriggerOutOfSync.Owner, objTriggerOutOfSync.Name) Then
                    sSummary = "Trigger object name [" & objTriggerOutOfSync.Name & "] does not match name [" & objTriggerOutOfSync.NameInSQLScript & "] in SQL script"
                    '' entered a temp hard coded objectID to insert
                    sSQL = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) VALUES (" & 0 & ",'" & Replace(objTriggerOutOfSync.Name, "'", "''") & "'," & CategoryID.ToString() & ", '" & Replace(sSummary, "'", "''") & "','" & strRuleID & "')"

                    clsLocalDataHandling.ModifyDataInAccessDB(sSQL, CommandType.Text)
                End If

            Next

        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Generate the script for running the rule
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Overrides Function ScriptGenerate() As String

            ' Show the wait cursor
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' The header is appended unconditionally, so a database with no mismatches still
            ' returns a script with header and footer.
            Dim sqlScript As SQLScript = GetSQLScriptBuilder()
            'Append the header to the script
            sqlScript.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)

            Dim objectsOutOfSynch As SQLSchemaDatabase
            objectsOutOfSynch = CYVETOGeneral.SQLServerCurr.Databases.Current

            Dim objProceduresOutOfSync As SQLSchemaStoredProcedure
            For Each objProceduresOutOfSync In objectsOutOfSynch.StoredProcedures
                'If sys.procedure we will not alter its name so don't consider it out of sync
                If IsSystemStoreProcedure(objProceduresOutOfSync.Name) Then
                    Continue For
                End If

                ' This test differs from ReportGenerate: it does not trim, and it excludes only
                ' the exact "Owner.Name" form rather than also any name containing "dbo.". For example,
                ' owner "sales", name "X" and script name "dbo.Y" produce a script here but are
                ' not reported there.
                If objProceduresOutOfSync.Name <> objProceduresOutOfSync.NameInSQLScript And _
                    objProceduresOutOfSync.NameInSQLScript <> String.Format("{0}.{1}", objProceduresOutOfSync.Owner, objProceduresOutOfSync.Name) Then

                    sqlScript.AppendComment("Stored Procedure [" & objProceduresOutOfSync.Name & "]")
                    sqlScript.AppendPrintStatement("Replacing name [" & objProceduresOutOfSync.NameInSQLScript & "] in script with [" & objProceduresOutOfSync.Name & "]")

                    ' The drop must come before the create, because SQL Server's CREATE fails
                    ' while an object of the same name still exists.
                    sqlScript.Append(objProceduresOutOfSync.Script(SQLScriptType.Drop))
                    sqlScript.Append(objProceduresOutOfSync.Script(SQLScriptType.Create))
                End If
            Next

            Dim objViewOutOfSync As SQLSchemaView
            For Each objViewOutOfSync In objectsOutOfSynch.Views

                ' AndAlso and the And used in the procedure loop give the same result for these
                ' Boolean comparisons.
                If objViewOutOfSync.Name <> objViewOutOfSync.NameInSQLScript AndAlso _
                    objViewOutOfSync.NameInSQLScript <> String.Format("{0}.{1}", objViewOutOfSync.Owner, objViewOutOfSync.Name) Then

                    sqlScript.AppendComment("View [" & objViewOutOfSync.Name & "]")
                    sqlScript.AppendPrintStatement("Replacing name [" & objViewOutOfSync.NameInSQLScript & "] in script with [" & objViewOutOfSync.Name & "]")

                    sqlScript.Append(objViewOutOfSync.Script(SQLScriptType.Drop))
                    sqlScript.Append(objViewOutOfSync.Script(SQLScriptType.Create))
                End If
            Next

            Dim objTriggerOutOfSync As SQLSchemaTrigger

            For Each objTriggerOutOfSync In objectsOutOfSynch.Triggers

                If objTriggerOutOfSync.Name <> objTriggerOutOfSync.NameInSQLScript AndAlso _
                    objTriggerOutOfSync.NameInSQLScript <> String.Format("{0}.{1}", objTriggerOutOfSync.Owner, objTriggerOutOfSync.Name) Then

                    sqlScript.AppendComment("Trigger [" & objTriggerOutOfSync.Name & "]")
                    sqlScript.AppendPrintStatement("Replacing name [" & objTriggerOutOfSync.NameInSQLScript & "] in script with [" & objTriggerOutOfSync.Name & "]")

                    sqlScript.Append(objTriggerOutOfSync.Script(SQLScriptType.Drop))
                    sqlScript.Append(objTriggerOutOfSync.Script(SQLScriptType.Create))
                End If

            Next

            'Append the footer to the script
            sqlScript.AppendFooter()

            'Reset the cursor
            System.Windows.Forms.Cursor.Current = Cursors.Default

            'Return script
            Return sqlScript.ToString()

        End Function


        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Start the Wizard, this function is called when you click the tool bar button
        ''' "Run wizard to generate the script". This function should be implemented if
        ''' the rule changes data in the database.
        ''' </summary>
        ''' <param name="frmOwner">The parent form</param>
        ''' <returns>return false if this function is not being implemented</returns>
        Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean

        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' After the generated script has been run
        ''' </summary>
        ''' <remarks>
        ''' refresh the database, stored procedure, and views
        ''' </remarks>
        ''' -----------------------------------------------------------------------------
        Public Overrides Sub ScriptHasBeenRun()
            ' Mark the sql script as not current.
            With CYVETOGeneral.SQLServerCurr.Databases.Current
                ' Marks procedures and views stale, so IsRefreshRequired returns True on its next
                ' call.
                .StoredProcedures.IsSchemaCurrent = False
                .Views.IsSchemaCurrent = False
            End With
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Determine if itis necessary to refresh. This function is called when a rule
        ''' is selected from the treeview. If a refresh is required the "Refresh" link button
        ''' will be shown on the right panel
        ''' </summary>
        ''' <returns>return true if we need to refresh, return false otherwise</returns>
        ''' <remarks>This function can be called multiple times</remarks>
        Public Overrides Function IsRefreshRequired() As Boolean

            ' A refresh is required unless the database, its procedures and its views are all
            ' current.
            With CYVETOGeneral.SQLServerCurr.Databases.Current
                If .IsSchemaCurrent AndAlso _
                    .StoredProcedures.IsSchemaCurrent AndAlso _
                    .Views.IsSchemaCurrent Then
                    Return False
                End If
            End With

            Return True

        End Function

    End Class

End Namespace
