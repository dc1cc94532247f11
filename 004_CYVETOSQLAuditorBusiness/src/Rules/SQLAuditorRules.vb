' Defines three audit rules over the current database schema. Each rule derives from
' SQLAuditorRuleBase and overrides report generation, script generation, the refresh check and
' post-run invalidation. Reports walk the current database's stored procedure or relation
' collection and write one row per object that breaks the rule. Scripts are T-SQL text built
' through a SQLScript builder in a fixed order: header, then statements for each object, then
' footer. ScriptHasBeenRun marks the collections a script touches as stale, so IsRefreshRequired
' returns True until they are current again.
Option Compare Text
Option Explicit On
Option Strict On

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.Schema


Namespace Rules
''' <summary>
''' Flags stored procedures whose CREATE script does not match the configured standard-description
''' pattern. Its script re-creates each such procedure with the standard description text placed
''' after the AS keyword.
''' </summary>
Public Class RuleProcMissingStandardDescription
    Inherits SQLAuditorRuleBase

    ''' <summary>
    ''' A new Regex is built on every call. Singleline lets "." cross line breaks, so one pattern
    ''' can span a multi-line comment block, and IgnoreCase drops case. The result is True if the
    ''' pattern matches anywhere in the script, unless the pattern itself is anchored.
    ''' </summary>
    Private Function IsMatchStandard(ByVal strProcScript As String, _
                     ByVal strRegex As String) As Boolean

        Dim re As New System.Text.RegularExpressions.Regex(strRegex, _
               System.Text.RegularExpressions.RegexOptions.Singleline Or _
               System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        Return re.Match(strProcScript).Success

    End Function

    ''' <summary>
    ''' The whole procedure script becomes the summary. Each single quote is doubled, which is the
    ''' escape for single-quoted SQL literals: "O'Brien" becomes "O''Brien". A trailing " ..." is
    ''' then appended.
    ''' </summary>
    Private Sub AddReport(ByVal procID As Integer, _
                          ByVal strProcName As String, _
                          ByVal strProcScript As String)

        Dim strSummary As String = strProcScript.Replace("'", "''") & " ..."
        InsertReportRow(procID.ToString(), strProcName, strSummary)

    End Sub

    ''' <summary>
    ''' The standard pattern is read once, before the loop. Excluded procedures are skipped, and
    ''' each remaining CREATE script is tested. A console line is written for every procedure
    ''' tested, and a report row is added only for those that fail the match.
    ''' </summary>
    Public Overrides Function ReportGenerate() As ReportGenerateResult

        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim procedure As SQLSchemaStoredProcedure
        Dim scriptProc As String

        Dim strProcDescription As String = clsLocalDataHandling.GetStandardProcDescription
        Dim strProcDescriptionRegex As String = clsLocalDataHandling.GetStandardProcDescriptionRegex

        For Each procedure In dbCurr.StoredProcedures

            If Not Me.IsExcludedStoredProcedure(procedure.Name) Then

                ' The match runs against the script generated for CREATE. ScriptGenerate below
                ' uses the same text for its test, but splits procedure.SQLScript instead.
                scriptProc = procedure.Script(SQLScriptType.Create)

                'Determine if procedure matches standard
                If Me.IsMatchStandard(scriptProc, strProcDescriptionRegex) Then

                    System.Console.WriteLine("'" & procedure.Name & "' matches standard")

                Else

                    System.Console.WriteLine("'" & procedure.Name & "' does not matches standard. Generate report for it ... ")

                    AddReport(procedure.ID, procedure.Name, scriptProc)

                End If

            End If

        Next

    End Function

    ''' <summary>
    ''' For each non-excluded procedure that fails the pattern, emits a print statement, a commented
    ''' dependency check, a DROP, and the procedure text with the description inserted. All of this
    ''' sits between the builder's header and footer.
    ''' </summary>
    Public Overrides Function ScriptGenerate() As String

        Dim sqlScriptBuilder As SQLScript = GetSQLScriptBuilder()
        sqlScriptBuilder.AppendHeader(Me.RuleTitle, Me.ScriptActionDescription, Nothing, True)
        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current

        Dim strProcDescription As String = clsLocalDataHandling.GetStandardProcDescription
        Dim strProcDescriptionRegex As String = clsLocalDataHandling.GetStandardProcDescriptionRegex
        ' Whole-word, case-insensitive AS. The \b boundaries stop it matching inside words: "CASE"
        ' and "LAST" do not match, but a standalone "as" does.
        Dim strRegExp As String = "\bAS\b"
        For Each procedure As SQLSchemaStoredProcedure In dbCurr.StoredProcedures

            If Not Me.IsExcludedStoredProcedure(procedure.Name) Then

                Dim scriptProc As String = procedure.Script(SQLScriptType.Create)

                'Determine if procedure matches standard
                If Me.IsMatchStandard(scriptProc, strProcDescriptionRegex) Then
                    ' do nothing
                Else

                    Dim re As New System.Text.RegularExpressions.Regex(strRegExp, _
                                                       System.Text.RegularExpressions.RegexOptions.Singleline Or _
                                                       System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    Dim matches As System.Text.RegularExpressions.MatchCollection = re.Matches(procedure.SQLScript)

                    If matches.Count > 0 Then
                        Dim iBeginNumber As Integer = 0
                        ' Counts whole-word AS occurrences inside the procedure name, so that many
                        ' matches are skipped in the script. Example: for [Load AS List], the
                        ' count is 1. In "CREATE PROCEDURE [Load AS List] AS SELECT 1", match 0 is
                        ' in the name, so match 1, the keyword, is used.
                        iBeginNumber += System.Text.RegularExpressions.Regex.Matches(procedure.Name, strRegExp, System.Text.RegularExpressions.RegexOptions.IgnoreCase).Count
                        ' The split falls right after the chosen AS, so the front part ends with
                        ' the keyword and the back part holds the body. Example: "CREATE PROC p AS
                        ' SELECT 1" splits into "CREATE PROC p AS" and " SELECT 1".
                        Dim strFrontPart As String = procedure.SQLScript.Substring(0, matches.Item(iBeginNumber).Index + matches.Item(iBeginNumber).Length)
                        Dim strBackPart As String = procedure.SQLScript.Substring(matches.Item(iBeginNumber).Index + matches.Item(iBeginNumber).Length)
                        ' The description goes on its own lines between the two parts, inside the
                        ' procedure body, so it is stored with the re-created procedure's text.
                        Dim strRevised_procedureScript As String = strFrontPart & Environment.NewLine & strProcDescription & Environment.NewLine & strBackPart

                        'Add script for comment
                        sqlScriptBuilder.AppendPrintStatement("Adding standard comments for stored procedure [" & procedure.Name & "]")
                        ' Emitted as a T-SQL comment, so sp_depends runs only if the user removes
                        ' the leading dashes.
                        sqlScriptBuilder.Append("--EXEC sp_depends '" & procedure.Name & "'" & Environment.NewLine)
                        ' An empty Owner falls back to dbo for the qualified DROP name. The DROP
                        ' must come before the revised CREATE text appended next, because that
                        ' text uses the same procedure name.
                        sqlScriptBuilder.Append(Environment.NewLine & String.Format("DROP PROCEDURE [{0}].[{1}]", IIf(procedure.Owner = "", "dbo", procedure.Owner), procedure.Name) & Environment.NewLine)
                        sqlScriptBuilder.Append(strRevised_procedureScript)
                    End If

                End If

            End If

        Next


        sqlScriptBuilder.AppendFooter()
        Return sqlScriptBuilder.ToString

    End Function

    Public Overrides ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property WizardDescription() As String
        Get
            Return String.Empty
        End Get
    End Property

    Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The generated script drops and re-creates procedures, so procedures and views are marked as
    ''' not current after it runs.
    ''' </summary>
    Public Overrides Sub ScriptHasBeenRun()
        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        dbCurr.StoredProcedures.IsSchemaCurrent = False
        dbCurr.Views.IsSchemaCurrent = False
    End Sub

    ''' <summary>
    ''' Returns True unless the database, its procedures and its views are all current.
    ''' </summary>
    Public Overrides Function IsRefreshRequired() As Boolean

        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        If dbCurr.IsSchemaCurrent AndAlso dbCurr.StoredProcedures.IsSchemaCurrent AndAlso dbCurr.Views.IsSchemaCurrent Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' The excluded-prefix list is read from Configuration on every call, and a blank list excludes
    ''' nothing. Both sides are lowercased because String.StartsWith is a .NET method that Option
    ''' Compare Text does not affect. Example: with "dt_, sp_", "SP_Help" becomes "sp_help" and
    ''' matches the trimmed "sp_". An empty entry, such as one left by a trailing comma, matches
    ''' every name, because StartsWith with an empty string returns True.
    ''' </summary>
    Private Function IsExcludedStoredProcedure(ByVal UserSPName As String) As Boolean
        Dim systemPrefixString As String = Configuration.StoredProcedureExcludedPrefix
        If systemPrefixString.Trim = String.Empty Then
            Return False
        End If

        UserSPName = UserSPName.Trim.ToLower()

        ' split the prefix string by comma (,)
        Dim sysPrefixes() As String = systemPrefixString.Split(CChar(","))
        Dim sysPrefix As String
        For Each sysPrefix In sysPrefixes
            sysPrefix = sysPrefix.Trim()

            If UserSPName.StartsWith(sysPrefix.ToLower()) Then
                ' Exclude stored procedure as this is using a prefix which is an exclude SP
                Return True
            End If

        Next
        Return False

    End Function

End Class

''' <summary>
''' Reports user stored procedures whose names start with a configured system prefix. Its script
''' renames each one to the first naming-convention prefix.
''' </summary>
Public Class RuleProcStartsWithSystemPrefix
    Inherits SQLAuditorRuleBase


#Region " Private Methods "

    ''' <summary>
    ''' Set only by ReportGenerate. ScriptGenerate reads it through IsUserSPWithSystemSPPrefix, so
    ''' on an instance where ReportGenerate has not run, it stays empty and no procedure matches.
    ''' </summary>
    Dim systemPrefixString As String = String.Empty

    ''' <summary>
    ''' Uses the same comma-split, trim and lowercase prefix test as the exclusion check, applied to
    ''' the field above rather than to a fresh configuration read.
    ''' </summary>
    Private Function IsUserSPWithSystemSPPrefix(ByVal UserSPName As String) As Boolean

        Dim prefixString As String = systemPrefixString
        If prefixString.Trim = String.Empty Then
            Return False
        End If

        UserSPName = UserSPName.Trim.ToLower()

        ' split the prefix string by comma (,)
        Dim sysPrefixes() As String = prefixString.Split(CChar(","))
        Dim sysPrefix As String
        For Each sysPrefix In sysPrefixes
            sysPrefix = sysPrefix.Trim()

            If UserSPName.StartsWith(sysPrefix.ToLower()) Then
                Return True
            End If

        Next
        Return False

    End Function

#End Region

#Region " Public Methods "

    Public Overrides ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property WizardDescription() As String
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Refreshes the prefix field from Configuration, then reports each procedure that passes the
    ''' base IsSystemStoreProcedure test as not system but carries a listed prefix. The summary
    ''' quotes the whole configured prefix string, not the single prefix that matched.
    ''' </summary>
    Public Overrides Function ReportGenerate() As ReportGenerateResult

        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current

        systemPrefixString = Configuration.StoredProcedureSystemPrefix

        For Each spCurr As SQLSchemaStoredProcedure In dbCurr.StoredProcedures

            If Not Me.IsSystemStoreProcedure(spCurr.Name) AndAlso _
                    IsUserSPWithSystemSPPrefix(spCurr.Name) Then

                Dim strSummary As String = "Stored Procedure [" & spCurr.Name & "] starts with [" & systemPrefixString & "]"
                InsertReportRow(CStr(spCurr.ID), spCurr.Name, strSummary)

            End If

        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A wait cursor is shown while the script is built. The header carries WARNING1, and each
    ''' matching procedure gets a comment and a rename print. Then either a collision notice or a
    ''' drop and re-create under the new name follows.
    ''' </summary>
    Public Overrides Function ScriptGenerate() As String

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim objScript As SQLScript = GetSQLScriptBuilder()
        Dim arrWarning As String() = New String() {WARNING1}
        objScript.AppendHeader(RuleTitle, ScriptActionDescription, arrWarning, True)

        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current

        For Each spCurr As SQLSchemaStoredProcedure In dbCurr.StoredProcedures

            If Not Me.IsSystemStoreProcedure(spCurr.Name) AndAlso _
                    IsUserSPWithSystemSPPrefix(spCurr.Name) Then

                objScript.AppendComment("Stored Procedure [" & spCurr.Name & "]")

                ' New Stored Procedure Name
                Dim strPrefixValue As String = NamingConventions.StoredProcedureRow.PrefixValue.Trim()
                Dim strPrefix() As String

                If strPrefixValue <> String.Empty Then
                    strPrefix = strPrefixValue.Split(CChar(","))
                Else
                    strPrefix = New String() {String.Empty}
                End If

                ' Mid is 1-based, so the new name takes the prefix, then the fourth character
                ' uppercased, then everything from the fifth on. The first three characters are
                ' dropped whatever the configured system prefix length. Example: prefix "usp" and
                ' "sp_getOrders" give "usp" & "G" & "etOrders" = "uspGetOrders".
                Dim strNewSPName As String = strPrefix(0).Trim() & Mid(spCurr.Name, 4, 1).ToUpper() & Mid(spCurr.Name, 5)
                objScript.AppendPrintStatement("Renaming stored procedure [" & spCurr.Name & "] to [" & strNewSPName & "]")

                ' When FindObjectName reports an existing procedure with the new name, only a
                ' print statement asking for a manual rename is emitted, and no DROP or CREATE is
                ' produced.
                If dbCurr.FindObjectName(EDatabaseObject.StoredProcedure, strNewSPName) Then
                    objScript.AppendPrintStatement(String.Format("There is already a Stored Procedure named '{1}', please rename '{0}' manually.", spCurr.Name, strNewSPName))
                Else
                    objScript.Append("--EXEC sp_depends '" & spCurr.Name & "'" & Environment.NewLine)
                    ' The DROP script is taken while the object still has its old name, so it
                    ' removes the existing procedure.
                    objScript.Append(spCurr.Script(SQLScriptType.Drop))

                    Dim strOrgSPName As String = spCurr.Name
                    ' The name is swapped only long enough to script the CREATE under the new
                    ' name. It is restored before RenameObjectName, which takes the original name
                    ' as its key.
                    spCurr.Name = strNewSPName

                    objScript.Append(spCurr.Script(SQLScriptType.Create))
                    spCurr.Name = strOrgSPName

                    dbCurr.RenameObjectName(EDatabaseObject.StoredProcedure, strOrgSPName, strNewSPName)
                End If

            End If
        Next

        objScript.AppendFooter()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Return objScript.ToString

    End Function

    Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
        Return False 'This has no wizard
    End Function

    ''' <summary>
    ''' Renaming changes only procedures, so only that collection is marked stale.
    ''' </summary>
    Public Overrides Sub ScriptHasBeenRun()
        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        dbCurr.StoredProcedures.IsSchemaCurrent = False
    End Sub

    ''' <summary>
    ''' Returns True unless both the database and its procedures are current.
    ''' </summary>
    Public Overrides Function IsRefreshRequired() As Boolean

        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        If dbCurr.IsSchemaCurrent AndAlso dbCurr.StoredProcedures.IsSchemaCurrent Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Rebuilds the title from configuration. OrderIndex is zero-padded to two digits: 7 becomes
    ''' "07". Example prefix " sp_, xp_ ," is trimmed, stripped of its edge commas and spaces,
    ''' giving "sp_,xp_". Each comma then becomes a closing quote, " or ", and an opening quote, and
    ''' the result is wrapped in quotes: "sp_" or "xp_". An empty setting shows "(not configured)".
    ''' </summary>
    Public Overrides Function SaveRuleOptions() As Boolean
        RuleTitle = String.Format("{0}. Stored Procedures - Do not start user stored procedures with system prefix {1} (configure in Tools>Options)", _
                OrderIndex.ToString.PadLeft(2, CChar("0")), _
                IIf(Configuration.StoredProcedureSystemPrefix = String.Empty, "(not configured)", _
                    """" & Configuration.StoredProcedureSystemPrefix.Trim().Trim(CChar(",")).Trim().Replace(" ", String.Empty).Replace(",", """ or """) & """"))

    End Function

#End Region
End Class

''' <summary>
''' One class serves six relationship rules. The rule ID string selects which foreign keys match and
''' which of their properties the script changes.
''' </summary>
Public Class RuleRelationshipCheck
    Inherits SQLAuditorRuleBase

    Public Sub New(ByVal pstrRuleID As String)
    End Sub

#Region " Public Properties "

    Public Overrides ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Only the two update-cascade rule IDs report True. Option Compare Text makes these Select
    ''' Case string tests ignore case.
    ''' </summary>
    Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
        Get
            Select Case (strRuleID)
                Case "RuleRelationMissingOnUpdateCascade"
                    Return True
                Case "RuleRelationUsingOnUpdateCascade"
                    Return True
            End Select
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property WizardDescription() As String
        Get
            Return "SQL Script"
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The Shared script builder. For the six known rule IDs, the Select below overwrites whatever
    ''' property changes the caller passed. For any other ID, the caller's values are used and every
    ''' relation matches. Each matched relation is dropped and re-created inside its own numbered
    ''' transaction block.
    ''' </summary>
    Public Shared Function GenerateScriptRelationshipsChange(ByVal strScriptHeader As String, _
                                                             ByVal strScriptActionDescription As String, _
                                                             ByVal strRuleID As String, _
                                                             Optional ByVal blnCheckExistingData As Boolean = False, _
                                                             Optional ByVal ExcludeFromReplication As PropertyChangeType = PropertyChangeType.Unknown, _
                                                             Optional ByVal EnforceRelationship As PropertyChangeType = PropertyChangeType.Unknown, _
                                                             Optional ByVal CascadeUpdate As PropertyChangeType = PropertyChangeType.Unknown, _
                                                             Optional ByVal CascadeDelete As PropertyChangeType = PropertyChangeType.Unknown) As String


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim arrWarning As String()
        Dim blnMatchedConditions As Boolean
        Dim intEnableUpdateCascade As Integer = 0
        Dim intDisableUpdateCascade As Integer = 0
        Dim intEnableDeleteCascade As Integer = 0
        Dim intDisableDeleteCascade As Integer = 0

        Dim objScript As New SQLScript

        Select Case (strRuleID)
            Case "RuleRelationMissingOnUpdateCascade"
                ExcludeFromReplication = PropertyChangeType.NoChange
                EnforceRelationship = PropertyChangeType.SetTrue
                CascadeUpdate = PropertyChangeType.SetTrue
                CascadeDelete = PropertyChangeType.NoChange
            Case "RuleRelationUsingOnUpdateCascade"
                ExcludeFromReplication = PropertyChangeType.NoChange
                EnforceRelationship = PropertyChangeType.NoChange
                CascadeUpdate = PropertyChangeType.SetFalse
                CascadeDelete = PropertyChangeType.NoChange
            Case "RuleRelationMissingOnDeleteCascade"
                ExcludeFromReplication = PropertyChangeType.NoChange
                EnforceRelationship = PropertyChangeType.SetTrue
                CascadeUpdate = PropertyChangeType.NoChange
                CascadeDelete = PropertyChangeType.SetTrue
            Case "RuleRelationUsingOnDeleteCascade"
                ExcludeFromReplication = PropertyChangeType.NoChange
                EnforceRelationship = PropertyChangeType.NoChange
                CascadeUpdate = PropertyChangeType.NoChange
                CascadeDelete = PropertyChangeType.SetFalse
            Case "RuleRelationMissingNotForReplication"
                ExcludeFromReplication = PropertyChangeType.SetTrue
                EnforceRelationship = PropertyChangeType.NoChange
                CascadeUpdate = PropertyChangeType.NoChange
                CascadeDelete = PropertyChangeType.NoChange
            Case "RuleRelationUsingNotForReplication"
                ExcludeFromReplication = PropertyChangeType.SetFalse
                EnforceRelationship = PropertyChangeType.NoChange
                CascadeUpdate = PropertyChangeType.NoChange
                CascadeDelete = PropertyChangeType.NoChange
        End Select

        ' The data-type warning is always present. The cascade-cycle warning is added as a second
        ' element only when a cascade is being turned on.
        arrWarning = New String() {"** The referenced and referencing columns in the foreign key must be the same data type."}
        If CascadeUpdate = PropertyChangeType.SetTrue Or CascadeDelete = PropertyChangeType.SetTrue Then
            ReDim Preserve arrWarning(arrWarning.GetUpperBound(0) + 1)
            arrWarning(1) = "** If Error Encountered, no changes have been made:" & vbCrLf & _
                            "**" & vbCrLf & _
                            "** Usually this is because the relationship cannot be created." & vbCrLf & _
                            "** The error will be:" & vbCrLf & _
                            "**   Introducing FOREIGN KEY constraint '<constraintname>' on " & vbCrLf & _
                            "**   table '<tablename>' may cause cycles or multiple cascade paths." & vbCrLf & _
                            "**   Specify ON DELETE NO ACTION or ON UPDATE NO ACTION, or modify other" & vbCrLf & _
                            "**   FOREIGN KEY constraints." & vbCrLf & _
                            "**" & vbCrLf & _
                            "** This is a SQL Server Limitation (from Books Online):" & vbCrLf & _
                            "**   The 'ON UPDATE CASCADE' or 'ON DELETE CASCADE' clauses cannot" & vbCrLf & _
                            "**   be added to all relationships because a table cannot appear more than" & vbCrLf & _
                            "**   one time in a list of all the cascading referential actions that are" & vbCrLf & _
                            "**   started by either a DELETE or an UPDATE statement." & vbCrLf & _
                            "**" & vbCrLf & _
                            "** More information:" & vbCrLf & _
                            "**   http://support.microsoft.com/default.aspx?scid=kb;en-us;321843"
        End If

        objScript.AppendHeader(strScriptHeader, strScriptActionDescription, arrWarning, False)

        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim intRelationshipChanged As Integer
        Dim relCurr As SQLSchemaRelation
        Dim htRelProcessed As New Collections.Hashtable

        intRelationshipChanged = 0

        For Each relCurr In dbCurr.Relations

            blnMatchedConditions = False

            ' Null entries in the relation collection are skipped, both here and in
            ' ReportGenerate.
            If relCurr Is Nothing Then
                'Do nothing but have dealt with possible condition where relation script has been removed from SQL Server design tool!
                Continue For
            End If

            ' The same tests as ReportGenerate, plus a Case Else that selects every relation when
            ' the rule ID is not one of the six.
            Select Case (strRuleID)
                Case "RuleRelationMissingOnUpdateCascade"
                    If Not relCurr.IsUpdateCascade Then blnMatchedConditions = True
                Case "RuleRelationUsingOnUpdateCascade"
                    If relCurr.IsUpdateCascade Then blnMatchedConditions = True
                Case "RuleRelationMissingOnDeleteCascade"
                    If Not relCurr.IsDeleteCascade Then blnMatchedConditions = True
                Case "RuleRelationUsingOnDeleteCascade"
                    If relCurr.IsDeleteCascade Then blnMatchedConditions = True
                Case "RuleRelationMissingNotForReplication"
                    If Not relCurr.IsExcludedFromReplication Then blnMatchedConditions = True
                Case "RuleRelationUsingNotForReplication"
                    If relCurr.IsExcludedFromReplication Then blnMatchedConditions = True
                Case Else
                    blnMatchedConditions = True
            End Select


            If blnMatchedConditions Then

                ' The running count of changed relations doubles as the transaction number passed
                ' to the header and footer.
                intRelationshipChanged += 1

                objScript.AppendNewTransactionHeader(intRelationshipChanged)

                objScript.AppendPrintStatement("Modifying " & relCurr.GetRelationshipDescription(relCurr))

                'Delete existing constraint
                objScript.Append(relCurr.Script(SQLScriptType.Drop))

                If EnforceRelationship = PropertyChangeType.SetTrue Then
                    relCurr.IsChecked = True
                ElseIf EnforceRelationship = PropertyChangeType.SetFalse Then
                    relCurr.IsChecked = False
                End If

                If ExcludeFromReplication = PropertyChangeType.SetTrue Then
                    relCurr.IsExcludedFromReplication = True
                ElseIf ExcludeFromReplication = PropertyChangeType.SetFalse Then
                    relCurr.IsExcludedFromReplication = False
                End If

                ' The counters record only real transitions. A relation that already cascades
                ' updates is not counted by SetTrue, and one that does not is not counted by
                ' SetFalse.
                If Not CascadeUpdate = PropertyChangeType.NoChange Then
                    If relCurr.IsUpdateCascade And CascadeUpdate = PropertyChangeType.SetFalse Then
                        intDisableUpdateCascade += 1
                    End If
                    If Not relCurr.IsUpdateCascade And CascadeUpdate = PropertyChangeType.SetTrue Then
                        intEnableUpdateCascade += 1
                    End If

                    If CascadeUpdate = PropertyChangeType.SetTrue Then
                        relCurr.IsUpdateCascade = True
                    ElseIf CascadeUpdate = PropertyChangeType.SetFalse Then
                        relCurr.IsUpdateCascade = False
                    End If

                End If

                If Not CascadeDelete = PropertyChangeType.NoChange Then
                    If relCurr.IsDeleteCascade And CascadeDelete = PropertyChangeType.SetFalse Then
                        intDisableDeleteCascade += 1
                    End If
                    If Not relCurr.IsDeleteCascade And CascadeDelete = PropertyChangeType.SetTrue Then
                        intEnableDeleteCascade += 1
                    End If

                    If CascadeDelete = PropertyChangeType.SetTrue Then
                        relCurr.IsDeleteCascade = True
                    ElseIf CascadeDelete = PropertyChangeType.SetFalse Then
                        relCurr.IsDeleteCascade = False
                    End If

                End If

                ' blnCheckExistingData chooses whether the re-created constraint checks existing
                ' rows or ignores them. The default False ignores them.
                If blnCheckExistingData Then
                    objScript.Append(relCurr.Script(SQLScriptType.Create, SQLSchemaRelationCheckType.CheckDataIntegrityOnCreate))
                Else
                    objScript.Append(relCurr.Script(SQLScriptType.Create, SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate))
                End If

                objScript.AppendTransactionFooter(intRelationshipChanged)

            Else
                'Ignore processing this converage
            End If
        Next

        ' Each summary print is emitted only when its count is above zero.
        If intEnableUpdateCascade > 0 Then objScript.AppendPrintStatement(String.Format("{0} CASCADE UPDATE Relationships added.", intEnableUpdateCascade))
        If intDisableUpdateCascade > 0 Then objScript.AppendPrintStatement(String.Format("{0} CASCADE UPDATE Relationships removed.", intDisableUpdateCascade))
        If intEnableDeleteCascade > 0 Then objScript.AppendPrintStatement(String.Format("{0} CASCADE DELETE Relationships added.", intEnableDeleteCascade))
        If intDisableDeleteCascade > 0 Then objScript.AppendPrintStatement(String.Format("{0} CASCADE DELETE Relationships removed.", intDisableDeleteCascade))

        ' Called after the loop, because the loop changed cascade, check and replication
        ' properties directly on the relation objects.
        dbCurr.Relations.ResetSchema()

        Dim intCount As Integer

        intCount = dbCurr.Relations.Count


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Return objScript.ToString

    End Function

    Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Re-creating constraints affects tables and relations, so both collections are marked as not
    ''' current.
    ''' </summary>
    Public Overrides Sub ScriptHasBeenRun()
        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        dbCurr.Tables.IsSchemaCurrent = False
        dbCurr.Relations.IsSchemaCurrent = False
    End Sub

    ''' <summary>
    ''' Returns True unless the database, its tables and its relations are all current.
    ''' </summary>
    Public Overrides Function IsRefreshRequired() As Boolean

        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        If dbCurr.IsSchemaCurrent AndAlso dbCurr.Tables.IsSchemaCurrent AndAlso dbCurr.Relations.IsSchemaCurrent Then
            Return False
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' Unlike the script builder, this Select has no Case Else, so an unknown rule ID reports
    ''' nothing. Rows go straight into tblReport through ModifyDataInAccessDB. Single quotes in the
    ''' relation name and summary are doubled, and the ID and category are concatenated unquoted.
    ''' </summary>
    Public Overrides Function ReportGenerate() As ReportGenerateResult

        Dim dbCurr As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim relCurr As SQLSchemaRelation
        Dim strSummary As String
        Dim blnMatchedConditions As Boolean


        For Each relCurr In dbCurr.Relations

            blnMatchedConditions = False

            If relCurr Is Nothing Then
                'Do nothing but have dealt with possible condition where relation script has been removed from SQL Server design tool!
                Continue For
            End If

            Select Case (strRuleID)
                Case "RuleRelationMissingOnUpdateCascade"
                    If Not relCurr.IsUpdateCascade Then blnMatchedConditions = True
                Case "RuleRelationUsingOnUpdateCascade"
                    If relCurr.IsUpdateCascade Then blnMatchedConditions = True
                Case "RuleRelationMissingOnDeleteCascade"
                    If Not relCurr.IsDeleteCascade Then blnMatchedConditions = True
                Case "RuleRelationUsingOnDeleteCascade"
                    If relCurr.IsDeleteCascade Then blnMatchedConditions = True
                Case "RuleRelationMissingNotForReplication"
                    If Not relCurr.IsExcludedFromReplication Then blnMatchedConditions = True
                Case "RuleRelationUsingNotForReplication"
                    If relCurr.IsExcludedFromReplication Then blnMatchedConditions = True
            End Select

            If blnMatchedConditions Then

                strSummary = relCurr.GetRelationshipDescription(relCurr)

                Dim strSQLInsert As String = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) VALUES (" & relCurr.ID & ",'" & _
                                Replace(relCurr.Name, "'", "''") & "'," & CategoryID.ToString & ", '" & _
                                Replace(strSummary, "'", "''") & "','" & strRuleID & "')"

                clsLocalDataHandling.ModifyDataInAccessDB(strSQLInsert, CommandType.Text)
            Else
                'Ignore processing this converage
            End If
        Next relCurr
    End Function

    ''' <summary>
    ''' Relies on the optional defaults: existing data is not checked on create, and the Select
    ''' inside replaces the property changes for the six known rule IDs.
    ''' </summary>
    Public Overrides Function ScriptGenerate() As String
        Dim strScript As String
        strScript = GenerateScriptRelationshipsChange(RuleTitle, ScriptActionDescription, RuleID)
        Return strScript
    End Function

End Class


End Namespace
