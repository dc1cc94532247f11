Option Compare Text

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business.MetaData
Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules
    Partial Public Class RuleObjectNameIsReservedWord
        Inherits SQLAuditorRuleBase

        Private Enum EOptionField
            ExcludedreservedWords
            CheckFutureKeywords
        End Enum

#Region " Rule Description, Title and  Options "

        ''' <summary>
        ''' Returns False even though ScriptGenerate below builds text: that text holds only
        ''' comments, PRINT statements and commented-out sp_depends calls, so running it changes no
        ''' object.
        ''' </summary>
        Public Overrides ReadOnly Property CanGenerateScript() As Boolean
            Get
                Return False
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

        'WizardDescription - Stores the description for the wizard
        Public Overrides ReadOnly Property WizardDescription() As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Generate the report data, called when we load the report data
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Overrides Function ReportGenerate() As ReportGenerateResult
            ' The option picks which stored query in the local Access database fills the report;
            ' both run as stored procedures, not as SQL text.
            If MyRuleOption.CheckReservedKeywords Then
                clsLocalDataHandling.ModifyDataInAccessDB("qryReportRuleObjectNameIsReservedWord", CommandType.StoredProcedure)
            Else
                clsLocalDataHandling.ModifyDataInAccessDB("qryReportRuleObjectNameIsReservedKeyWord", CommandType.StoredProcedure)
            End If

        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Generate the script for running the rule
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Overrides Function ScriptGenerate() As String

            Dim strHeader() As String
            Dim dtReservedKeywords As DataTable
            Dim iNumObjects As Integer
            Dim objCurrentDB As SQLSchemaDatabase
            Dim sqlScript As SQLScript
            Dim dr As DataRow

            ' Paired with the reset to Cursors.Default just before the return; no path returns
            ' early, so the reset is always reached unless an exception escapes.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            sqlScript = GetSQLScriptBuilder()

            dtReservedKeywords = New DataTable("ObjectNames")
            ' The script path uses its own query when the option is set, and otherwise the same
            ' query ReportGenerate runs. Either way the rows must carry Name, ParentName, Summary
            ' and ObjectType columns.
            If MyRuleOption.CheckReservedKeywords Then
                iNumObjects = clsLocalDataHandling.GetTableFromAccessDB(dtReservedKeywords, "qryScriptRuleObjectNameIsReservedWord", CommandType.StoredProcedure)
            Else
                iNumObjects = clsLocalDataHandling.GetTableFromAccessDB(dtReservedKeywords, "qryReportRuleObjectNameIsReservedKeyWord", CommandType.StoredProcedure)
            End If

            ' With no rows, neither header nor footer is appended, so the returned text is only
            ' what the builder from GetSQLScriptBuilder already held.
            If iNumObjects > 0 Then
                'Append the header to the script
                strHeader = New String() {WARNING1, WARNING2}
                sqlScript.AppendHeader(RuleTitle, ScriptActionDescription, strHeader, True)

                objCurrentDB = CYVETOGeneral.SQLServerCurr.Databases.Current

                ' Load the objects so we can find the SQL scripts
                Dim viewSchema As SQLSchemaView = Nothing

                Dim sName As String
                Dim sNewName As String
                Dim sObjectType As String
                Dim sParentName As String
                Dim sSummary As String

                For Each dr In dtReservedKeywords.Rows()

                    ' ToString on a DBNull field gives an empty string, so a null ParentName
                    ' prints as [].[Name] instead of failing.
                    sName = dr("Name").ToString()
                    sParentName = dr("ParentName").ToString()
                    sSummary = dr("Summary").ToString()
                    sNewName = sName & "1"
                    sObjectType = dr("ObjectType").ToString()

                    ' The summary is appended before any type check, so every row leaves its
                    ' comment in the script, including rows skipped below.
                    sqlScript.AppendComment(sSummary)

                    ' Under Option Compare Text these cases match regardless of case; any other
                    ' ObjectType falls to Case Else and is printed as given.
                    Select Case sObjectType
                        Case "Column"
                            sqlScript.AppendPrintStatement( _
                                 String.Format("Rename column [{0}].[{1}] using Enterprise Manager", sParentName, sName))
                        Case "User-Defined"
                            sqlScript.AppendPrintStatement( _
                                 String.Format("Rename User-defined function [{0}].[{1}] using Enterprise Manager", sParentName, sName))
                        Case "Stored"
                            ' The summary comment for this row is already in the script, so a
                            ' system procedure leaves a comment line but no rename advice.
                            If IsSystemStoreProcedure(sName) Then Continue For          'cannot rename/delete a SQLServer sp

                            'ok it is not a system sp
                            sqlScript.AppendPrintStatement( _
                                 String.Format("Rename Stored Procedure [{0}].[{1}] using Enterprise Manager", sParentName, sName))
                            ' Written commented out, so running the script never executes it;
                            ' uncommenting lists the objects that depend on this one before it is
                            ' renamed.
                            sqlScript.Append("--EXEC sp_depends '" & sName & "'" & vbCrLf)
                        Case "View"
                            sqlScript.AppendPrintStatement( _
                                 String.Format("Rename View [{0}].[{1}] using Enterprise Manager", sParentName, sName))
                            sqlScript.Append("--EXEC sp_depends '" & sName & "'" & vbCrLf)
                        Case Else
                            sqlScript.AppendPrintStatement( _
                                 String.Format("Rename {1} [{2}].[{0}] using Enterprise Manager", sName, sObjectType, sParentName))
                    End Select

                Next

                'Append the footer to the script
                sqlScript.AppendFooter()

            End If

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
        ''' -----------------------------------------------------------------------------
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
            ' Marks the whole database schema stale, so the next IsRefreshRequired call returns
            ' True.
            CYVETOGeneral.SQLServerCurr.Databases.Current.IsSchemaCurrent = False
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Determine if itis necessary to refresh. This function is called when a rule
        ''' is selected from the treeview. If a refresh is required the "Refresh" link button
        ''' will be shown on the right panel
        ''' </summary>
        ''' <returns>return true if we need to refresh, return false otherwise</returns>
        ''' <remarks>This function can be called multiple times</remarks>
        ''' -----------------------------------------------------------------------------
        Public Overrides Function IsRefreshRequired() As Boolean

            ' A refresh is required unless both the database schema and its table schema are
            ' current.
            With CYVETOGeneral.SQLServerCurr.Databases.Current
                If .IsSchemaCurrent AndAlso _
                   .Tables.IsSchemaCurrent Then
                    Return False
                Else
                    Return True
                End If
            End With

        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' A property to return the current rule option
        ''' </summary>
        ''' <returns>the current RuleOption</returns>
        ''' -----------------------------------------------------------------------------
        Public ReadOnly Property MyRuleOption() As RuleObjectNameIsReservedWordOption
            Get
                ' CType leaves Nothing as Nothing before options are loaded, and throws
                ' InvalidCastException if m_ruleOption holds another option type.
                Return CType(m_ruleOption, RuleObjectNameIsReservedWordOption)
            End Get
        End Property

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Load the rule options and store the loaded options in the m_ruleOptions
        ''' </summary>
        ''' <remarks>
        ''' This function is called after this rule is selected from the left pan treeview.
        ''' This function should:
        '''     - load the options from rule option file
        '''     - if the rule option file does not exists yet, create a new RuleOption
        '''       file and populate it with the default values
        ''' </remarks>
        ''' -----------------------------------------------------------------------------
        Public Overrides Function LoadRuleOptions() As Boolean
            'Create the m_ruleOptionn if it is not yet created
            If MyRuleOption Is Nothing Then m_ruleOption = New RuleObjectNameIsReservedWordOption

            'Load options from settings
            With New RuleOptionsManager
                ' When no value is stored, this falls back to an empty exclusion list and to True
                ' for future keywords. A stored CheckFutureKeywords value must convert to Boolean
                ' ("True" or "False"), or CType throws.
                MyRuleOption.ExcludedreservedWords = .GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.ExcludedreservedWords, String.Empty)
                MyRuleOption.CheckFutureKeywords = CType(.GetRuleOptionString(MyRuleOption.EnumRuleID, EOptionField.CheckFutureKeywords, True), Boolean)

            End With

            ' Set the Rule Title & Summary
            SetRuleTitleAndDescription()
            ' Always returns True; the stored settings or the defaults fill every field.
            Return True
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Save the rule options to disk
        ''' </summary>
        ''' <remarks>
        ''' Save m_ruleOptions to disk
        ''' </remarks>
        ''' -----------------------------------------------------------------------------
        Public Overrides Function SaveRuleOptions() As Boolean

            ' Writes nothing and returns False when options were never loaded or created.
            If Not m_ruleOption Is Nothing Then

                'Save options to settings
                With New RuleOptionsManager
                    .SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.ExcludedreservedWords, MyRuleOption.ExcludedreservedWords)
                    .SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.CheckFutureKeywords, MyRuleOption.CheckFutureKeywords)
                End With

                'Set the rule title (it depends on the number of options selected)
                SetRuleTitleAndDescription()

                Return True
            Else
                Return False
            End If

        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Reset the rule options to default values
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Overrides Sub ResetRuleOptions()
            'Reset the rule options
            MyRuleOption.ExcludedreservedWords = String.Empty
            ' These values match the fallbacks in LoadRuleOptions, so a reset gives the same
            ' options as a first load with nothing stored.
            MyRuleOption.CheckFutureKeywords = True

            'Save the rule options
            SaveRuleOptions()

        End Sub

        ''' <summary>
        ''' Set the rule title based on the selected options
        ''' </summary>
        Private Sub SetRuleTitleAndDescription()

            'RuleDescription Set by resource file
            'RuleTitle set in derived classes because
            'the title is based on rule options


        End Sub

    End Class

End Namespace
