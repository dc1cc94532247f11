Option Compare Text

Imports System.Windows.Forms
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.RAD.BusinessService
Imports System.Text.RegularExpressions

Namespace Rules
Partial Public Class RuleObjectPrefixViolatesConvention
    Inherits SQLAuditorRuleBase

    Private Enum EOptionField
        ColumnNameShouldNotSameWithTableName
        ShouldHaveSameColumnNameInConstraint
        ShouldCheckTableNameSingularOrPlural
        ShouldCheckTableNameSingular
    End Enum

#Region "Private field"

    Private m_ruleOption As ISQLAuditorRuleOption
    Private Shared ReadOnly WARNING2 As String = String.Empty

#End Region

    ''' <summary>
    ''' One table rename, used to rewrite references to the table in trigger scripts.
    ''' ReplaceTableName sets IsSync.
    ''' </summary>
    Public Class TableNameOption
        Public OldName As String
        Public NewName As String
        Public Owner As String
        Public IsSync As Boolean = False
    End Class


#Region "Checking Enterprise Mang App"

    Private splitChar As String = ","
    ''' <summary>
    ''' Set by ReplaceTableName and read by CapText during the same replacement.
    ''' </summary>
    Private currentObjectNameMatches As MatchCollection

    ''' <summary>
    ''' Result of GetDependence. FoundException and ExceptionMessage are set only when sp_depends
    ''' raised a SqlException, and HasDependence is then True as well.
    ''' </summary>
    Private Class ObjectDependenceOption
        Public HasDependence As Boolean
        Public FoundException As Boolean
        Public ExceptionMessage As String
    End Class


#End Region

#Region "ISQLAuditorRule implementations."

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

    'Determine if the name was added by SQLDeploy
    Private Function IsSQLDeployAddedTable(ByVal TableName As String) As Boolean
        Dim pattern As String = "_zsDataVersion,"
        ' The fixed list is the input and the table name is the pattern. This is true when the
        ' table name occurs as a whole word in the list, in any case, e.g. "_zsDataVersion" or
        ' "_ZSDATAVERSION".
        Return Regex.Match(pattern, String.Format("\b{0}\b", TableName), RegexOptions.IgnoreCase).Success
    End Function

    ''' <summary>
    ''' True when the name starts with any comma-separated entry, compared without case after
    ''' trimming; e.g. "tblOrders" with "vw, TBL" gives True. Empty entries are skipped, so an empty
    ''' or all-comma list always gives False. The list must not be Nothing.
    ''' </summary>
    Private Function FindPrefix(ByVal objectName As String, ByVal excludedPrefix As String) As Boolean
        'we need to allow multi excluded prefixs here split by comma
        Dim separators() As Char = {CChar(splitChar)}
        Dim prefixes() As String = excludedPrefix.Split(separators)

        For Each prefix As String In prefixes
            prefix = prefix.Trim.ToLower
            ' Don't bother balking if a '' was specified as a prefix.  
            If prefix <> String.Empty Then
                ' Left returns the whole name when the prefix is longer, so a short name simply
                ' fails to match instead of throwing.
                If Left(objectName, Len(prefix)).ToLower = prefix Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

    'Does all slicing and dicing just to return the first default value or empty
    Private Function GetFirstDefaultPrefix(ByVal defaultPrefix As String) As String
        defaultPrefix = defaultPrefix.Trim().Trim(New Char() {CChar(splitChar)}).Trim

        Dim commaIndex As Integer = defaultPrefix.IndexOf(splitChar)

        If commaIndex > 0 Then
            Return Left(defaultPrefix, commaIndex).Trim
        Else
            Return defaultPrefix.Trim
        End If

    End Function

    ''' <summary>
    ''' Case-sensitive; falls through to the default False when nothing matches or the array is
    ''' empty.
    ''' </summary>
    Private Function IsSuffixInArray(ByVal word As String, ByVal suffixes As String()) As Boolean
        'Use the (key) word against each item in
        ' a list (array) of suffixes
        For Each suffix As String In suffixes
            If word.EndsWith(suffix) Then
                Return True
            End If
        Next
    End Function

    Public Overrides Function ReportGenerate() As ReportGenerateResult
        Dim db As Schema.SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim message As String

        ' e.g. "Table [Orders] does not start with any of these prefixes [tbl, t]".
        Const template As String = "{0} [{1}] does not start with any of these prefixes [{2}]"
        Const ReportTemplateFK As String = "[{0}].[{1}].[{2}]: [{1}].[{3}] -> [{4}].[{5}] (Different column name in the Foreign Constraint), rename it in {6}."

        ' Each object kind is checked only when its convention has a prefix.
        If NamingConventions.IsEmptyPrefixTable Then
            '     no prefix schema for tables return
        Else
            For Each table As Schema.SQLSchemaTable In db.Tables
                If IsSQLDeployAddedTable(table.Name) Then Continue For
                'Check exclude Prefix, can start with those exclude prefixes
                If FindPrefix(table.Name, IIf(NamingConventions.TableRow.IsExcludedPrefixValueNull, String.Empty, NamingConventions.TableRow.ExcludedPrefixValue)) Then
                    Continue For
                End If
                'check prefix,  should start with prefix, case insensitive
                Dim excludedPrefix As String = IIf(NamingConventions.TableRow.IsPrefixValueNull, String.Empty, NamingConventions.TableRow.PrefixValue)
                If Not FindPrefix(table.Name, excludedPrefix) Then
                    message = String.Format(template, EDatabaseObject.Table.ToString, table.Name, excludedPrefix)
                    Me.InsertReportRow(table.ID, table.Name, message)
                End If
            Next
        End If

        If NamingConventions.IsEmptyPrefixTrigger Then
            '     no prefix schema for triggers return
        Else
            For Each trigger As Schema.SQLSchemaTrigger In db.Triggers
                If FindPrefix(trigger.Name, NamingConventions.TriggerRow.ExcludedPrefixValue) Then
                    Continue For
                End If
                If Not FindPrefix(trigger.Name, NamingConventions.TriggerRow.PrefixValue) Then
                    message = String.Format(template, EDatabaseObject.Trigger.ToString, trigger.Name, NamingConventions.TriggerRow.PrefixValue)
                    Me.InsertReportRow(trigger.Name, message)
                End If
            Next
        End If

        If NamingConventions.IsEmptyPrefixView Then
            '     no prefix schema for views return
        Else
            For Each view As Schema.SQLSchemaView In db.Views
                If FindPrefix(view.Name, NamingConventions.ViewRow.ExcludedPrefixValue) Then
                    Continue For
                End If
                If Not FindPrefix(view.Name, NamingConventions.ViewRow.PrefixValue) Then
                    message = String.Format(template, EDatabaseObject.View.ToString, view.Name, NamingConventions.ViewRow.PrefixValue)
                    Me.InsertReportRow(view.Name, message)
                End If
            Next
        End If

        If NamingConventions.IsEmptyPrefixStoredProcedure Then
            '     no prefix schema for stored Sqls return
        Else
            For Each sproc As Schema.SQLSchemaStoredProcedure In db.StoredProcedures
                If FindPrefix(sproc.Name, NamingConventions.StoredProcedureRow.ExcludedPrefixValue) Then
                    Continue For
                End If
                If Not FindPrefix(sproc.Name, NamingConventions.StoredProcedureRow.PrefixValue) Then
                    message = String.Format(template, EDatabaseObject.StoredProcedure.ToString, sproc.Name, NamingConventions.StoredProcedureRow.PrefixValue)
                    Me.InsertReportRow(sproc.ID, sproc.Name, message)
                End If
            Next
        End If

        'check index .

        'get all the indexes.
        Dim bIndexes As New schemaIndexesService()
        Dim schemaIndexesDS As New schemaIndexesDataSet()
        bIndexes.GetAll(schemaIndexesDS)
        Dim indexesTable As schemaIndexesDataSet.schemaIndexesDataTable = schemaIndexesDS.schemaIndexes

        For Each row As schemaIndexesDataSet.schemaIndexesRow In indexesTable.Rows
            ' Indexes on tables whose name starts with "_zs" in any case are ignored, as are
            ' primary keys.
            If row.ObjectName.ToLower().StartsWith("_zs") Then Continue For

            If (row.PrimaryKey) Then Continue For

            'Divide into two parts, if havn't contain " constraint ", then index
            ' index name can't contains 'constraint'

            Dim sql As String = row.SQLScript
            ' Line breaks become spaces so a CONSTRAINT keyword at the start or end of a line
            ' still matches " constraint ". Such constraint-backed indexes are not checked.
            sql = sql.Replace(Environment.NewLine, " ")
            Dim rightToConstraint As Boolean = sql.ToLower().IndexOf(" constraint ") > 0

            If rightToConstraint Then
                ' It is a constraint, so continue with the next row.
                Continue For
            End If

            Dim prefix As String = GetPrefixForIndex(row)

            ' An empty prefix means no convention is set for this kind of index.
            If prefix = String.Empty Then
                Continue For
            End If

            Dim correctObjectName As Boolean = row.Name.ToLower().Trim().StartsWith(prefix.ToLower())

            If correctObjectName Then
                Continue For
            End If

            message = String.Format(template, EDatabaseObject.Index.ToString, row.Name, prefix)
            InsertReportRow(row.Name, message)
        Next

        If MyRuleOption.ColumnNameShouldNotSameWithTableName Then
            ' Report column name should NOT be same with table name
            For Each table As SQLSchemaTable In db.Tables
                If IsSQLDeployAddedTable(table.Name) Then Continue For
                For Each col As SQLSchemaColumn In table.Columns
                    If table.Name.ToLower() = col.Name.ToLower() Then
                        message = String.Format("Table [{0}] found a same name column,  rename it in Enterprise Management.", table.Name)
                        Me.InsertReportRow(table.ID, table.Name, message)
                        ' Each table is reported at most once, however many columns share its
                        ' name.
                        Exit For
                    End If
                Next
            Next
        End If

        ' Check Foreign Keys
        Dim schemaKeysDS As New schemaKeysDataSet
        Dim bKeys As New schemaKeysService
        bKeys.GetAll(schemaKeysDS)

        If schemaKeysDS.schemaKeys.Count > 0 Then
            'Check "Foreign Keys shoud have same column names in Constraint."
            For Each row As schemaKeysDataSet.schemaKeysRow In schemaKeysDS.schemaKeys
                ' Self-referencing keys are skipped, as are keys whose two column names match
                ' ignoring case. Only the remaining keys are reported.
                If row.ObjectName.ToLower() = row.ReferencedTableName.ToLower() Then Continue For
                If row.KeyColumn.ToLower() = row.ReferencedColumn.ToLower() Then Continue For

                message = String.Format(ReportTemplateFK, row.ObjectOwner, row.ObjectName, row.Name, row.KeyColumn, row.ReferencedTableName, row.ReferencedColumn, Configuration.SQLServerManagementApplicationName)

                Me.InsertReportRow(row.ID, row.Name, message, row.ObjectOwner, row.ObjectOwner)
            Next
        End If

    End Function

#Region "Replace Table name"

    ''' <summary>
    ''' Set by GetRegexExps and used by CapText as the regex pattern and replacement.
    ''' </summary>
    Public m_oldTableName As String        'The Full name of the table.
    Public m_newTableName As String

    ''' <summary>
    ''' Keeps state in instance fields between this call and CapText, so calls must not overlap.
    ''' Each pattern is applied to the output of the previous one.
    ''' </summary>
    Function ReplaceTableName(ByVal tnOption As TableNameOption, ByVal script As String, ByVal objectName As String) As String
        'Get Regex Expresison to search for the table name
        'e.g. ignore searches where the match is proceeded
        'by Insert [and ]
        '(?<!INSERT INTO [|\[) # Ignore the above expression
        '(?![.]\[table name])  # Ignore the above expression
        '\[table name]         # Table name to search for
        '(?!])                # Ignore the above expression
        Dim arrRegex() As String = GetRegexExps(tnOption)

        Dim result As String = script
        ' Matches of the object's own name are taken from the unmodified script. CapText leaves a
        ' table-name match alone when it starts inside one of them, so the object's own name is
        ' not rewritten.
        currentObjectNameMatches = Regex.Matches(script, objectName)
        For i As Integer = 0 To arrRegex.Length - 1
            'Matches the Short version of the view first, as
            'the capitzation will applied to the longer table
            'name (e.g. .Name.) if the long name was searched
            'for first


            result = Regex.Replace(result, _
                                   arrRegex(i), _
                                   AddressOf CapText, _
                                   RegexOptions.IgnoreCase)
        Next

        ' IsSync is true only when this call changed the text. Callers read it straight afterwards
        ' to print a rename notice, so it reflects only the most recent script passed in.
        tnOption.IsSync = (result <> script)

        Return result
    End Function

    ''' <summary>
    ''' Only the old name inside the matched text is replaced, ignoring case, so surrounding
    ''' brackets or owner in the match are kept. With old name Orders and new name tblOrders, a
    ''' match "[Orders]" becomes "[tblOrders]".
    ''' </summary>
    Private Function CapText(ByVal m As Match) As String
        'Check if the capture point it part of an object name and dont change it


        ' Does sProc Body contains the view name
        Dim capstring As String = m.ToString()

        'For each objectName capture point
        For Each capCurrentObjectName As Match In currentObjectNameMatches

            'Is the match within the capture point (i.e. Is the table name part of the object Name)
            If (m.Index >= capCurrentObjectName.Index) AndAlso (m.Index < capCurrentObjectName.Index + capCurrentObjectName.Length) Then
                'Table name in the object name (e.g. dbo.test) - bail out
                Return capstring
            End If
        Next

        'The table name is not part of the object name (e.g dbo.vwTable) - replace it

        'Capitalise according to [new Table Name]
        capstring = Regex.Replace(capstring, m_oldTableName, m_newTableName, RegexOptions.IgnoreCase)

        Return capstring
    End Function

    ''' <summary>
    ''' The pattern templates come from configuration. {0} is the old name. {1} is "*", or empty
    ''' when the old name has a space after its first character. {2} adds an "|owner" alternative
    ''' only when the owner is not dbo. Owner, OldName and NewName must not be Nothing.
    ''' </summary>
    Private Function GetRegexExps(ByVal tnOption As TableNameOption) As String()
        m_oldTableName = tnOption.OldName.Trim
        m_newTableName = tnOption.NewName.Trim


        Dim strRegexes As String() = New String(2) {}
        Dim searchString As String = "*"
        If m_oldTableName.IndexOf(" ") > 0 Then
            searchString = ""
        End If

        strRegexes(0) = String.Format(Configuration.RegexForReplaceTableNameStep1, m_oldTableName, searchString, IIf(tnOption.Owner.ToLower = "dbo", "", "|" + tnOption.Owner))
        strRegexes(1) = String.Format(Configuration.RegexForReplaceTableNameStep2, m_oldTableName, searchString)
        strRegexes(2) = String.Format(Configuration.RegexForReplaceTableNameStep3, m_oldTableName, searchString)

        Return strRegexes
    End Function

#End Region

    ''' <summary>
    ''' Runs sp_depends for the name. No rows or no result set counts as no dependence. A single
    ''' result set counts only when it has exactly two columns, and two or more result sets always
    ''' count. A SqlException is returned in FoundException and ExceptionMessage with HasDependence
    ''' set True; other exceptions propagate. The connection is closed in every case.
    ''' </summary>
    Private Function GetDependence(ByVal objectName As String) As ObjectDependenceOption
        Dim cn As New System.Data.SqlClient.SqlConnection(WorkingDatabaseSettings.CnnString)
        Dim cmd As New System.Data.SqlClient.SqlCommand("sp_depends", cn)
        cmd.CommandType = System.Data.CommandType.StoredProcedure
        Dim param As New System.Data.SqlClient.SqlParameter("@objname", SqlDbType.VarChar)
        param.Value = objectName
        cmd.Parameters.Add(param)
        Dim da As New System.Data.SqlClient.SqlDataAdapter(cmd)
        Dim dependence As New ObjectDependenceOption
        Try
            cn.Open()

            Dim ds As New DataSet
            Dim count As Integer = da.Fill(ds)
            If count = 0 Then
                dependence.HasDependence = False
            ElseIf ds.Tables.Count = 0 Then
                dependence.HasDependence = False
            ElseIf ds.Tables.Count = 1 Then
                dependence.HasDependence = ds.Tables(0).Columns.Count = 2
            Else
                dependence.HasDependence = True
            End If
            ds.Dispose()
        Catch ex As System.Data.SqlClient.SqlException
            dependence.HasDependence = True
            dependence.FoundException = True
            dependence.ExceptionMessage = ex.Message
        Finally
            cn.Close()
        End Try

        Return dependence
    End Function

    Public Overrides Function ScriptGenerate() As String
        'Set Cursor to wait
        Cursor.Current = Cursors.WaitCursor

        Dim script As SQLScript = GetSQLScriptBuilder()

        script.AppendHeader(RuleTitle, _
                            ScriptActionDescription, _
                            New String() {WARNING1, WARNING2}, _
                            True _
                           )

        Dim db As Schema.SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        Dim hasChanges As Boolean = False
        ' Tables renamed by sp_rename are collected here. Tables are processed first so the
        ' trigger pass below can rewrite references to them.
        Dim tnList As New ArrayList()

        Dim objectName As String
        Dim resObjectName As String

        Dim prefix As String

        If NamingConventions.IsEmptyPrefixTable Then
        Else
            ' The new table prefix is the first entry of the required list, e.g. "tbl, t" turns
            ' Orders into tblOrders. Indexes take the first entry of their own required list;
            ' views, procedures and triggers that of their default list.
            prefix = GetFirstDefaultPrefix(NamingConventions.TableRow.PrefixValue)
            For Each table As Schema.SQLSchemaTable In db.Tables
                objectName = table.Name
                If IsSQLDeployAddedTable(objectName) Then Continue For
                If FindPrefix(table.Name, NamingConventions.TableRow.ExcludedPrefixValue) Then Continue For
                If Not FindPrefix(table.Name, NamingConventions.TableRow.PrefixValue) Then
                    ' We need to rename the object before all the required
                    ' Scripts can be generated.

                    script.AppendComment("Table [" + objectName + "]")

                    resObjectName = (prefix + objectName)
                    Dim tempObjectName As String = objectName

                    script.AppendPrintStatement("Renaming table [" & objectName & "] to [" & resObjectName & "]")

                    'Check the Table Name is Exited before Rename.
                    If db.FindObjectName(EDatabaseObject.Table, resObjectName) Then
                        script.AppendPrintStatement(String.Format("There is already a Table named '{1}', please rename '{0}' manually.", objectName, resObjectName))
                    Else
                        Dim dependence As ObjectDependenceOption = GetDependence(objectName)
                        If dependence.FoundException Then
                            'Cannot renaming table [objectName] to [resObjectName] - objectName is used by {objectName}; 
                            script.AppendComment(String.Format("Cannot renaming table [{0}] to [{1}] - {2};", objectName, resObjectName, dependence.ExceptionMessage))
                            script.AppendLine(String.Format("--EXEC sp_depends '{0}'", objectName))
                        ElseIf dependence.HasDependence Then
                            'Cannot renaming table [objectName] to [resObjectName] - there are dependences on this table; 
                            script.AppendComment(String.Format("Cannot renaming table [{0}] to [{1}] - there are dependences on this table;", objectName, resObjectName))
                            'Check out the dependences of the object you are trying to change
                            script.AppendLine(String.Format("--EXEC sp_depends '{0}'", objectName))
                        Else
                            Dim tnOpt As TableNameOption
                            'Execute the Rename Script
                            script.AppendLine(String.Format("EXEC sp_rename '{0}','{1}'", tempObjectName.Replace("'", "''"), resObjectName.Replace("'", "''")))

                            'To sync Triggers, Views, StoredProcedures, Functions
                            tnOpt = New TableNameOption
                            tnOpt.Owner = table.Owner.Trim
                            tnOpt.OldName = objectName.Trim
                            tnOpt.NewName = resObjectName.Trim
                            ' Only tables whose sp_rename is emitted reach this list; blocked
                            ' tables are never rewritten in triggers.
                            tnList.Add(tnOpt)
                        End If

                        hasChanges = True

                        db.RenameObjectName(EDatabaseObject.Table, tempObjectName, resObjectName)
                    End If
                End If
            Next

        End If

        If NamingConventions.IsEmptyPrefixTrigger Then
        Else
            prefix = GetFirstDefaultPrefix(NamingConventions.TriggerRow.PrefixDefaultValue)
            For Each trigger As Schema.SQLSchemaTrigger In db.Triggers
                objectName = trigger.Name
                If FindPrefix(trigger.Name, NamingConventions.TriggerRow.ExcludedPrefixValue) Then Continue For
                If Not FindPrefix(trigger.Name, NamingConventions.TriggerRow.PrefixValue) Then
                    script.AppendComment("Trigger [" + objectName + "]")

                    resObjectName = (prefix + objectName)

                    script.AppendPrintStatement("Renaming trigger [" & objectName & "] to [" & resObjectName & "]")
                    ' The drop script is generated while Name still holds the old name. Name
                    ' switches to the new one only for the create script and is restored
                    ' afterwards, so the cached trigger keeps its original name.
                    script.Append(trigger.Script(Schema.SQLScriptType.Drop))

                    Dim newTriggerScript As String
                    Dim tempObjectName As String = objectName
                    trigger.NameInSQLScript = objectName
                    trigger.Name = resObjectName
                    newTriggerScript = trigger.Script(Schema.SQLScriptType.Create)

                    'Change Table Name
                    Dim tnOpt As TableNameOption
                    For Each tnOpt In tnList
                        'Rename it
                        newTriggerScript = ReplaceTableName(tnOpt, newTriggerScript, tempObjectName)
                    Next

                    ' IsSync reflects the last rewrite, which is this trigger's script.
                    For Each tnOpt In tnList
                        If tnOpt.IsSync Then
                            script.AppendPrintStatement("Renaming table from [" + tnOpt.OldName + "] to [" + tnOpt.NewName + "]")
                        End If
                    Next

                    script.Append(newTriggerScript)

                    trigger.Name = tempObjectName

                    hasChanges = True
                Else
                    'Still to Check if it has wrong table names with syntex like "From or Join dbo.table or [table]
                    Dim triggerScript As String = trigger.SQLScript
                    Dim tnOpt As TableNameOption
                    For Each tnOpt In tnList
                        'Rename it
                        triggerScript = ReplaceTableName(tnOpt, triggerScript, trigger.Name)
                    Next
                    If triggerScript <> trigger.SQLScript Then
                        script.AppendComment("Trigger [" + objectName + "]")

                        For Each tnOpt In tnList
                            If tnOpt.IsSync Then
                                script.AppendPrintStatement("Renaming table from [" + tnOpt.OldName + "] to [" + tnOpt.NewName + "]")
                            End If
                        Next

                        script.Append(trigger.Script(Schema.SQLScriptType.Drop))
                        script.Append(triggerScript)
                        hasChanges = True
                    End If
                End If
            Next

        End If

        If NamingConventions.IsEmptyPrefixView Then
        Else
            prefix = GetFirstDefaultPrefix(NamingConventions.ViewRow.PrefixDefaultValue)
            For Each view As Schema.SQLSchemaView In db.Views
                objectName = view.Name
                If FindPrefix(view.Name, NamingConventions.ViewRow.ExcludedPrefixValue) Then Continue For
                If Not FindPrefix(view.Name, NamingConventions.ViewRow.PrefixValue) Then
                    ' We need to rename the object before all the required
                    ' Scripts can be generated.
                    script.AppendComment("View [" + objectName + "]")

                    resObjectName = (prefix + objectName)
                    Dim tempObjectName As String = objectName

                    script.AppendPrintStatement("Renaming view [" & objectName & "] to [" & resObjectName & "]")

                    'Check the table Name is Exited before Rename.
                    If db.FindObjectName(EDatabaseObject.View, resObjectName) Then
                        script.AppendPrintStatement(String.Format("There is already a Table named '{1}', please rename '{0}' manually.", objectName, resObjectName))
                    Else
                        'Check what depends on the view
                        Dim dependence As ObjectDependenceOption = GetDependence(objectName)

                        If dependence.HasDependence Then
                            If dependence.FoundException Then
                                'Cannot renaming view [objectName] to [resObjectName] - objectName is used by {objectName};
                                script.AppendComment(String.Format("Cannot renaming view [{0}] to [{1}] - {2};", objectName, resObjectName, dependence.ExceptionMessage))
                                script.Append("--EXEC sp_depends '" + objectName + "'" + Environment.NewLine)
                            Else
                                'Cannot renaming view [objectName] to [resObjectName] - there are dependence on this table; 
                                script.AppendComment(String.Format("Cannot renaming view [{0}] to [{1}] - there are dependence on this table;", objectName, resObjectName))
                                script.Append("--EXEC sp_depends '" + objectName + "'" + Environment.NewLine)
                            End If
                        Else
                            ' We need to delete the stored sql before we can rename it.
                            script.Append(view.Script(Schema.SQLScriptType.Drop))

                            ' Same name swap as for triggers: Name holds the new name only for the
                            ' create script and is put back below.
                            tempObjectName = view.Name
                            view.Name = resObjectName

                            view.NameInSQLScript = objectName

                            script.Append(view.Script(Schema.SQLScriptType.Create))


                        End If

                        view.Name = objectName

                        hasChanges = True

                        db.RenameObjectName(EDatabaseObject.View, objectName, resObjectName)
                    End If
                End If
            Next
        End If

        If NamingConventions.IsEmptyPrefixStoredProcedure Then
        Else
            prefix = GetFirstDefaultPrefix(NamingConventions.StoredProcedureRow.PrefixDefaultValue)
            For Each sproc As Schema.SQLSchemaStoredProcedure In db.StoredProcedures
                objectName = sproc.Name
                ' The report loop has no such filter, so these procedures may still be reported
                ' but get no rename script.
                If IsSystemStoreProcedure(objectName) Then Continue For
                If FindPrefix(sproc.Name, NamingConventions.StoredProcedureRow.ExcludedPrefixValue) Then Continue For
                If Not FindPrefix(sproc.Name, NamingConventions.StoredProcedureRow.PrefixValue) Then
                    ' We need to rename the object before all the required
                    ' Scripts can be generated.

                    script.AppendComment("Stored Procedure [" + objectName + "]")

                    resObjectName = (prefix + objectName)
                    Dim tempObjectName As String = objectName

                    script.AppendPrintStatement("Renaming stored procedure [" & objectName & "] to [" & resObjectName & "]")

                    'Check the Table Name is Exited before Rename. 
                    If db.FindObjectName(EDatabaseObject.StoredProcedure, resObjectName) Then
                        script.AppendPrintStatement(String.Format("There is already a Table named '{1}', please rename '{0}' manually.", objectName, resObjectName))
                    Else
                        'Check the sProc depend on which
                        Dim dependence As ObjectDependenceOption = GetDependence(objectName)

                        If dependence.HasDependence Then
                            If dependence.FoundException Then
                                'Cannot renaming stored procedure [objectName] to [resObjectName] - objectName is used by {objectName};
                                script.AppendComment(String.Format("Cannot renaming stored procedure [{0}] to [{1}] - {2};", objectName, resObjectName, dependence.ExceptionMessage))
                                script.Append("--EXEC sp_depends '" + objectName + "'" + Environment.NewLine)
                            Else
                                'Cannot renaming stored procedure [objectName] to [resObjectName] - there are dependence on this table; 
                                script.AppendComment(String.Format("Cannot renaming stored procedure [{0}] to [{1}] - there are dependence on this table;", objectName, resObjectName))
                                script.Append("--EXEC sp_depends '" + objectName + "'" + Environment.NewLine)
                            End If
                        Else
                            ' We need to delete the stored sql before we can rename it.
                            script.Append(sproc.Script(Schema.SQLScriptType.Drop))

                            tempObjectName = sproc.Name
                            sproc.Name = resObjectName

                            'We need to rename here so that the object can be re-created.
                            sproc.NameInSQLScript = objectName

                            script.Append(sproc.Script(Schema.SQLScriptType.Create))
                        End If

                        sproc.Name = objectName

                        hasChanges = True

                        db.RenameObjectName(EDatabaseObject.StoredProcedure, objectName, resObjectName)
                    End If
                End If
            Next
        End If

        '----------------------------------------------------
        'Rename Index
        '----------------------------------------------------
        Dim hashtableIndexChecked As New System.Collections.Specialized.StringCollection
        'get all the indexes.
        Dim bIndexes As New schemaIndexesService()
        Dim schemaIndexesDS As New schemaIndexesDataSet()
        bIndexes.GetAll(schemaIndexesDS)
        Dim indexesTable As schemaIndexesDataSet.schemaIndexesDataTable = schemaIndexesDS.schemaIndexes
        For Each row As schemaIndexesDataSet.schemaIndexesRow In indexesTable.Rows
            If row.ObjectName.ToLower.StartsWith("_zs") Then Continue For

            If (row.PrimaryKey) Then Continue For

            'Divide into two parts, if havn't contain " constraint ", then index
            ' index name can't contains 'constraint'

            Dim sql As String = row.SQLScript
            sql = sql.Replace(Environment.NewLine, " ")
            Dim rightToConstraint As Boolean = sql.ToLower.IndexOf(" constraint ") > 0

            If rightToConstraint Then
                ' It is a constraint, so continue with the next row.
                Continue For
            End If

            Dim indexPrefix As String = GetPrefixForIndex(row)

            If indexPrefix = String.Empty Then
                Continue For
            End If

            Dim correctObjectName As Boolean = row.Name.ToLower.Trim.StartsWith(indexPrefix.ToLower)
            If correctObjectName Then
                Continue For
            End If
            ' An index over several columns has a row for each, and is dropped and renamed once.
            If hashtableIndexChecked.Contains((row.ObjectName & "." & row.Name).ToLower()) Then Continue For
            hashtableIndexChecked.Add((row.ObjectName & "." & row.Name).ToLower())

            'Delete Index Script
            script.AppendComment(String.Format("Droping Index [{2}] on [{0}].[{1}]", row.ObjectOwner, row.ObjectName, row.Name))
            ' For SQL Server 2005 the form is DROP INDEX name ON owner.table; the other branch
            ' uses the older owner.table.index form.
            If Configuration.IsSQLServer2005() Then
                script.Append(String.Format("DROP INDEX [{2}] ON [{0}].[{1}]", row.ObjectOwner, row.ObjectName, row.Name))
            Else
                script.Append(String.Format("DROP INDEX [{0}].[{1}].[{2}]", row.ObjectOwner, row.ObjectName, row.Name))
            End If
            'Create the new Index Script
            Dim newIndexName As String = String.Format("{0}{1}_{2}", indexPrefix, row.ObjectName, row.ColumnName)
            Dim newKey As String = String.Format("{0}_{1}", row.ObjectName, newIndexName).ToLower()
            ' Each new name is created once per table. A later row mapping to the same name still
            ' gets its DROP but no second CREATE.
            If Not hashtableIndexChecked.Contains(newKey) Then
                script.AppendComment(String.Format("Creating Index [{2}] on [{0}].[{1}]", row.ObjectOwner, row.ObjectName, newIndexName))
                Dim oldSql As String = String.Format("INDEX [{0}] ON", row.Name).ToLower()
                Dim newSql As String = String.Format("INDEX [{0}] ON", newIndexName).ToLower()
                ' The whole script is lowercased so the lowercase search text can match, so the
                ' emitted CREATE is all lowercase.
                Dim newIdxSql As String = row.SQLScript.ToLower.Replace(oldSql, newSql)
                script.Append(newIdxSql)
                hashtableIndexChecked.Add(newKey)
            End If
            hasChanges = True
        Next
        hashtableIndexChecked.Clear()

        '-------------------------------
        ' Report column name should NOT be same with table name
        '-------------------------------
        If MyRuleOption.ColumnNameShouldNotSameWithTableName Then
            For Each table As SQLSchemaTable In db.Tables
                objectName = table.Name
                If IsSQLDeployAddedTable(objectName) Then Continue For
                For Each col As SQLSchemaColumn In table.Columns
                    If table.Name.ToLower() = col.Name.ToLower() Then
                        script.AppendPrintStatement(String.Format("Table [{0}] found a same name column,  rename it in {1}.", table.Name, Configuration.SQLServerManagementApplicationName))
                        hasChanges = True
                        Exit For
                    End If
                Next
            Next
        End If

        Dim schemaKeysDS As New schemaKeysDataSet
        Dim bKeys As New schemaKeysService
        bKeys.GetAll(schemaKeysDS)

        If schemaKeysDS.schemaKeys.Count > 0 Then
            'Check "Foreign Keys shoud have same column names in Constraint."
            For Each row As schemaKeysDataSet.schemaKeysRow In schemaKeysDS.schemaKeys
                If row.ObjectName.ToLower() = row.ReferencedTableName.ToLower() Then Continue For
                If row.KeyColumn.ToLower() = row.ReferencedColumn.ToLower() Then Continue For

                Const ReportTemplateFK As String = "[{0}].[{1}].[{2}]: [{1}].[{3}] -> [{4}].[{5}] (Different column name in the Foreign Constraint), rename it in {6}."

                Dim message As String = String.Format(ReportTemplateFK, row.ObjectOwner, row.ObjectName, row.Name, row.KeyColumn, row.ReferencedTableName, row.ReferencedColumn, Configuration.SQLServerManagementApplicationName)
                script.AppendPrintStatement(message)
                hasChanges = True
            Next
        End If


        ' Prints a note when no section appended anything, so the script body is never empty.
        If Not hasChanges Then
            script.AppendPrintStatement("Objects meet the current naming convention. Refer to 'Naming Conventions' tab in Tools>Options")
        End If

        script.AppendFooter()

        'restore Cursor
        Cursor.Current = Cursors.Default

        Return script.ToString()
    End Function

    Private Function GetPrefixForIndex(ByVal row As schemaIndexesDataSet.schemaIndexesRow) As String
        If row.PrimaryKey Or row.UniqueConstraint Then
            If row.Clustered Then
                Return GetFirstDefaultPrefix(NamingConventions.ClusteredPrimaryKeyRow.PrefixValue)
            Else
                Return GetFirstDefaultPrefix(NamingConventions.NonClusteredPrimaryKeyRow.PrefixValue)
            End If
        Else
            If row.Clustered Then
                If row.UniqueIndex Then
                    Return GetFirstDefaultPrefix(NamingConventions.ClusteredUniqueIndexRow.PrefixValue)
                Else
                    Return GetFirstDefaultPrefix(NamingConventions.ClusteredNonUniqueIndexRow.PrefixValue)
                End If
            Else
                If row.UniqueIndex Then
                    Return GetFirstDefaultPrefix(NamingConventions.NonClusteredUniqueIndexRow.PrefixValue)
                Else
                    Return GetFirstDefaultPrefix(NamingConventions.NonClusteredIndexRow.PrefixValue)
                End If
            End If
        End If

    End Function

    Public Overrides Sub ScriptHasBeenRun()
        'Refresh the Prefix Schema 
        Dim db As Schema.SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        ' Marks the cached collections stale so IsRefreshRequired returns True next time. Triggers
        ' are not marked.
        db.Tables.IsSchemaCurrent = False
        db.Views.IsSchemaCurrent = False
        db.StoredProcedures.IsSchemaCurrent = False
    End Sub

    Public Overrides Function IsRefreshRequired() As Boolean
        Dim db As Schema.SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        If db.IsSchemaCurrent AndAlso db.Tables.IsSchemaCurrent AndAlso db.Views.IsSchemaCurrent AndAlso db.StoredProcedures.IsSchemaCurrent Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region
#Region "Options"

    ''' <summary>
    ''' Nothing until LoadRuleOptions runs.
    ''' </summary>
    Public ReadOnly Property MyRuleOption() As RuleNamingConventionOption
        Get
            Return CType(m_ruleOption, RuleNamingConventionOption)
        End Get
    End Property

    ''' <summary>
    ''' Every option defaults to True when no stored value exists.
    ''' </summary>
    Public Overrides Function LoadRuleOptions() As Boolean
        '1 Load Rule Options to this.TestOption, according to Registry Key.
        m_ruleOption = New RuleNamingConventionOption()
        m_ruleOption.EnumRuleID = ERuleID.RuleObjectPrefixViolatesConvention

        MyRuleOption.ColumnNameShouldNotSameWithTableName = RuleOptionsManager.GetRuleOptionBoolean(MyRuleOption.EnumRuleID, EOptionField.ColumnNameShouldNotSameWithTableName, True)
        MyRuleOption.ShouldHaveSameColumnNameInConstraint = RuleOptionsManager.GetRuleOptionBoolean(MyRuleOption.EnumRuleID, EOptionField.ShouldHaveSameColumnNameInConstraint, True)
        MyRuleOption.ShouldCheckTableNameSingularOrPlural = RuleOptionsManager.GetRuleOptionBoolean(MyRuleOption.EnumRuleID, EOptionField.ShouldCheckTableNameSingularOrPlural, True)
        MyRuleOption.ShouldCheckTableNameSingular = RuleOptionsManager.GetRuleOptionBoolean(MyRuleOption.EnumRuleID, EOptionField.ShouldCheckTableNameSingular, True)

        Return True
    End Function

    ''' <summary>
    ''' Returns False when options were never loaded, since the function then ends without a Return.
    ''' </summary>
    Public Overrides Function SaveRuleOptions() As Boolean
        If Not m_ruleOption Is Nothing Then
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.ColumnNameShouldNotSameWithTableName, MyRuleOption.ColumnNameShouldNotSameWithTableName)
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.ShouldHaveSameColumnNameInConstraint, MyRuleOption.ShouldHaveSameColumnNameInConstraint)
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.ShouldCheckTableNameSingularOrPlural, MyRuleOption.ShouldCheckTableNameSingularOrPlural)
            RuleOptionsManager.SetRuleOptionValue(MyRuleOption.EnumRuleID, EOptionField.ShouldCheckTableNameSingular, MyRuleOption.ShouldCheckTableNameSingular)

            Return True
        End If
    End Function

    ''' <summary>
    ''' LoadRuleOptions must run first; the setters go through MyRuleOption, which is Nothing until
    ''' then.
    ''' </summary>
    Public Overrides Sub ResetRuleOptions()
        MyRuleOption.ColumnNameShouldNotSameWithTableName = True
        MyRuleOption.ShouldHaveSameColumnNameInConstraint = True
        MyRuleOption.ShouldCheckTableNameSingularOrPlural = True
        MyRuleOption.ShouldCheckTableNameSingular = True
        Me.SaveRuleOptions()
    End Sub

#End Region

End Class
End Namespace
