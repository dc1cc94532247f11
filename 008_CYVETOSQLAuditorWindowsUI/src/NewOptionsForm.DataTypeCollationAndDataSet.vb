' Event handlers and helpers for the options form: the rule data-type grid and its floating combo
' box, naming-convention grid shading, collation settings, reset buttons, help links and saving
' edited option tables. ResetComboBox records the clicked row in lastRow, and
' ComboBoxSelectedIndexChanged writes the choice back into that row. LoadCollationList fills the
' collation controls from Configuration and the collation rule, then starts a thread that marshals
' straight back to the UI thread to query SQL Server. The row-change handlers set
' updatedNamingConvention and updatedStandardColumns, and SaveDataSet reads those flags to decide
' which tables to write. Option Compare Text makes every = and <> string comparison in this file
' case-insensitive.
Option Compare Text

Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.Business
Imports Microsoft.ApplicationBlocks.Data
Imports CYVETO.Framework.WindowsUI
Imports System.Text.RegularExpressions

Partial Public Class NewOptionsForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

#Region " Rule Data Type Check "

    ''' <summary>
    ''' Opens the drop-down overlay for a click on a data row in column 1 and hides it for any other
    ''' click, including header clicks where RowIndex is -1.
    ''' </summary>
    Private Sub CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRuleDataTypeCheck.CellClick
        If (e.RowIndex >= 0 AndAlso e.ColumnIndex = 1) Then
            ' The source cell holds the choices as one comma-separated string. For example,
            ' "varchar,nvarchar" gives two combo items.
            Call ResetComboBox(e.RowIndex, e.ColumnIndex, dgvRuleDataTypeCheck.Rows.Item(e.RowIndex).Cells(colDataTypeSource.Index).Value.ToString())
        Else
            FromDataTypeComboBox.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Gives the cell the system Control back colour when its column index equals the display
    ''' position of colDataTypeChangeTo.
    ''' </summary>
    Private Sub CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvRuleDataTypeCheck.CellFormatting
        If e.ColumnIndex = colDataTypeChangeTo.DisplayIndex Then
            e.CellStyle.BackColor = System.Drawing.SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Shades the object type, description and customized-prefix columns. The customized-prefix
    ''' cell is left blank when both the prefix and the excluded prefix match their defaults, and
    ''' shows CustomizedPrefixCaption otherwise.
    ''' </summary>
    Private Sub dgvNameConvention_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvNamingConvetions.CellFormatting
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = colObjectType.DisplayIndex OrElse e.ColumnIndex = colNamingConventionsDescription.DisplayIndex OrElse e.ColumnIndex = colCustomizedPrefix.DisplayIndex Then
                e.CellStyle.BackColor = System.Drawing.SystemColors.Control
            End If

            If e.ColumnIndex = colCustomizedPrefix.DisplayIndex Then
                ' Values are trimmed and compared case-insensitively under Option Compare Text, so
                ' " TBL" and "tbl" count as unchanged. A null cell value would throw on ToString.
                If dgvNamingConvetions.Rows(e.RowIndex).Cells(colNamingConventionsPrefix.Index).Value.ToString().Trim = _
                    dgvNamingConvetions.Rows(e.RowIndex).Cells(colNamingConventionsPrefixDefault.Index).Value.ToString().Trim AndAlso _
                    dgvNamingConvetions.Rows(e.RowIndex).Cells(colNameConventionExcludedPrefix.Index).Value.ToString().Trim = _
                    dgvNamingConvetions.Rows(e.RowIndex).Cells(colExcludedPrefixDefault.Index).Value.ToString().Trim Then

                    e.Value = String.Empty
                Else
                    e.Value = CustomizedPrefixCaption
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Positions FromDataTypeComboBox over the clicked cell, fills it from the comma-separated
    ''' source list and preselects the cell's current value.
    ''' </summary>
    Private Sub ResetComboBox(ByVal rowIndex As Integer, ByVal columnIndex As Integer, ByVal source As String)
        FromDataTypeComboBox.Width = dgvRuleDataTypeCheck.GetColumnDisplayRectangle(columnIndex, True).Width
        ' Coordinates are in the grid's parent: the row's left edge plus the width of
        ' colDataTypeEnabled, which is taken to be the only column before column 1, plus the
        ' grid's own offset.
        FromDataTypeComboBox.Left = (dgvRuleDataTypeCheck.GetRowDisplayRectangle(rowIndex, True).X + colDataTypeEnabled.Width) + dgvRuleDataTypeCheck.Location.X
        FromDataTypeComboBox.Top = (dgvRuleDataTypeCheck.GetRowDisplayRectangle(rowIndex, True).Y) + dgvRuleDataTypeCheck.Location.Y
        ' lastRow must be set before SelectedItem is assigned below. That assignment can raise
        ' SelectedIndexChanged, whose handler writes into row lastRow.
        lastRow = rowIndex
        FromDataTypeComboBox.Items.Clear()

        Dim sources() As String
        Dim sval As String
        ' Split keeps any spaces and empty entries. For example, "char, nchar" yields "char" and "
        ' nchar" as separate items.
        sources = source.Split(","c)

        For Each sval In sources
            FromDataTypeComboBox.Items.Add(sval)
        Next

        FromDataTypeComboBox.Visible = True

        ' SelectedItem matches an item by equality, so the cell text must equal one of the split
        ' entries exactly for it to show as selected.
        FromDataTypeComboBox.SelectedItem = dgvRuleDataTypeCheck.Rows(lastRow).Cells(columnIndex).Value.ToString()
    End Sub

    ''' <summary>
    ''' The overlay hides as soon as it loses focus, so a selection only takes effect while it has
    ''' focus.
    ''' </summary>
    Private Sub ComboBoxLostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles FromDataTypeComboBox.LostFocus
        FromDataTypeComboBox.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the chosen type into column 1 and the other entry of the list into column 3.
    ''' </summary>
    Private Sub ComboBoxSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FromDataTypeComboBox.SelectedIndexChanged
        If lastRow >= 0 Then
            dgvRuleDataTypeCheck.Rows(lastRow).Cells(1).Value = FromDataTypeComboBox.SelectedItem.ToString()
            ' (SelectedIndex + 1) Mod 2 picks the opposite item of a two-item list. Selecting
            ' index 0 ("char") puts item 1 ("nchar") into column 3, and selecting index 1 puts
            ' item 0 there.
            dgvRuleDataTypeCheck.Rows(lastRow).Cells(3).Value = FromDataTypeComboBox.Items.Item((FromDataTypeComboBox.SelectedIndex + 1) Mod 2)
        End If
    End Sub

    ''' <summary>
    ''' These cell writes, like user edits, arrive here and are reported through
    ''' OptionsValueChanged.
    ''' </summary>
    Private Sub RuleDataTypeValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvRuleDataTypeCheck.CellValueChanged
        Call OptionsValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Replaces dsDataType with a new dataset and fills it, in alphabetical order, with SQL Server
    ''' type names, byte lengths, a Changeable flag and a default-value expression. Changeable is
    ''' True only for binary, char, nchar, ntext, nvarchar, text, varbinary and varchar. Character
    ''' types default to (suser_sname()) and datetime/smalldatetime to (getdate()).
    ''' </summary>
    Private Sub GenerateDataTypeTable()
        dsDataType = New OptionDataTypesDataSet

        With dsDataType.tblOptionsDataType
            Dim tblRow As OptionDataTypesDataSet.tblOptionsDataTypeRow

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "bigint"
            tblRow.DataLength = 8
            tblRow.Changeable = False
            tblRow.DefaultValue = "0"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "binary"
            tblRow.DataLength = 50
            tblRow.Changeable = True
            tblRow.DefaultValue = ""
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "bit"
            tblRow.DataLength = 1
            tblRow.Changeable = False
            tblRow.DefaultValue = "false"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "char"
            tblRow.DataLength = 10
            tblRow.Changeable = True
            tblRow.DefaultValue = "(suser_sname())"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "datetime"
            tblRow.DataLength = 8
            tblRow.Changeable = False
            tblRow.DefaultValue = "(getdate())"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "decimal"
            tblRow.DataLength = 9
            tblRow.Changeable = False
            tblRow.DefaultValue = "0"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "float"
            tblRow.DataLength = 8
            tblRow.Changeable = False
            tblRow.DefaultValue = "0"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "image"
            tblRow.DataLength = 16
            tblRow.Changeable = False
            tblRow.DefaultValue = ""
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "int"
            tblRow.DataLength = 4
            tblRow.Changeable = False
            tblRow.DefaultValue = "0"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "money"
            tblRow.DataLength = 8
            tblRow.Changeable = False
            tblRow.DefaultValue = "0"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "nchar"
            tblRow.DataLength = 10
            tblRow.Changeable = True
            tblRow.DefaultValue = "(suser_sname())"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "ntext"
            tblRow.DataLength = 16
            tblRow.Changeable = True
            tblRow.DefaultValue = ""
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "numeric"
            tblRow.DataLength = 9
            tblRow.Changeable = False
            tblRow.DefaultValue = "0"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "nvarchar"
            tblRow.DataLength = 50
            tblRow.Changeable = True
            tblRow.DefaultValue = "(suser_sname())"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "real"
            tblRow.DataLength = 4
            tblRow.Changeable = False
            tblRow.DefaultValue = "0"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "smalldatetime"
            tblRow.DataLength = 4
            tblRow.Changeable = False
            tblRow.DefaultValue = "(getdate())"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "smallint"
            tblRow.DataLength = 2
            tblRow.Changeable = False
            tblRow.DefaultValue = "0"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "smallmoney"
            tblRow.DataLength = 4
            tblRow.Changeable = False
            tblRow.DefaultValue = "0"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "sql_variant"
            ' sql_variant is the only entry with a length of 0.
            tblRow.DataLength = 0
            tblRow.Changeable = False
            tblRow.DefaultValue = ""
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "text"
            tblRow.DataLength = 16
            tblRow.Changeable = True
            tblRow.DefaultValue = ""
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "timestamp"
            tblRow.DataLength = 8
            tblRow.Changeable = False
            tblRow.DefaultValue = ""
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "tinyint"
            tblRow.DataLength = 1
            tblRow.Changeable = False
            tblRow.DefaultValue = "0"
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "uniqueidentifier"
            tblRow.DataLength = 16
            tblRow.Changeable = False
            tblRow.DefaultValue = ""
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "varbinary"
            tblRow.DataLength = 50
            tblRow.Changeable = True
            tblRow.DefaultValue = ""
            .AddtblOptionsDataTypeRow(tblRow)

            tblRow = dsDataType.tblOptionsDataType.NewtblOptionsDataTypeRow
            tblRow.Name = "varchar"
            tblRow.DataLength = 50
            tblRow.Changeable = True
            tblRow.DefaultValue = "(suser_sname())"
            .AddtblOptionsDataTypeRow(tblRow)

        End With

    End Sub

#End Region

#Region " Collation Option "

    ''' <summary>
    ''' Radio states are set in layers, and later assignments override earlier ones. The rule option
    ''' overrides Configuration for the all/current database choice. The stored collation name then
    ''' overrides the three default-collation radios.
    ''' </summary>
    Private Sub LoadCollationList()
        radCheckCollationAllDatabase.Checked = Configuration.IsCheckAllDatabaseCollation
        radCheckCollationCurrentDatabase.Checked = Not Configuration.IsCheckAllDatabaseCollation

        Dim rule As Rules.RuleDbCollationVsUserDefinedCollation = DirectCast(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleDbCollationVsUserDefinedCollation), Rules.RuleDbCollationVsUserDefinedCollation)

        chkCollationAllColumns.Checked = rule.MyRuleOption.CheckColumnCollation
        radCheckCollationAllDatabase.Checked = rule.MyRuleOption.IsCheckAllDatabase
        radCheckCollationCurrentDatabase.Checked = Not rule.MyRuleOption.IsCheckAllDatabase

        radDefaultUSA.Checked = Configuration.IsUSADefaultCollationSelected
        radDefaultNonUSAEnglish.Checked = Configuration.IsNonUSADefaultCollationSelected
        radOtherCollation.Checked = Configuration.IsCustomizeCollationSelected

        cboCollation.Text = Configuration.DatabaseCollation
        ' Both sides are lower-cased, and Option Compare Text already ignores case. For example,
        ' "sql_latin1_general_cp1_ci_as" checks radDefaultUSA, and any unlisted name checks
        ' radOtherCollation.
        Select Case Configuration.DatabaseCollation.ToLower()
            Case "SQL_Latin1_General_CP1_CI_AS".ToLower()
                radDefaultUSA.Checked = True
            Case "Latin1_General_CI_AS".ToLower()
                radDefaultNonUSAEnglish.Checked = True
            Case Else
                radOtherCollation.Checked = True
        End Select

        ' In no-database mode the collation panels are disabled and the link text becomes plain
        ' text because its link area is empty. Otherwise the server list is fetched.
        If Configuration.IsNoDatabaseSelected Then
            pnlCollation.Enabled = False
            pnlCollationCheckOption.Enabled = False
            linkCollation.Text = "Cannot work with collations with No Database Mode."
            linkCollation.LinkArea = New LinkArea(0, 0)
        Else
            ' The new thread does no work itself: LoadCollationFromSQLServer immediately
            ' re-invokes on the UI thread, so the query and control updates run there once the
            ' thread posts the call.
            Dim threadLoadCollation As New System.Threading.Thread(AddressOf LoadCollationFromSQLServer)
            threadLoadCollation.Start()
        End If
    End Sub

    ''' <summary>
    ''' Lists the server's collations into cboCollation, or disables the collation panels when no
    ''' connection can be made.
    ''' </summary>
    Private Sub LoadCollationFromSQLServer()
        ' Returns early if the form was closed before the thread got here, since invoking on a
        ' disposed form would fail.
        If Me.IsDisposed Then
            Exit Sub
        End If
        ' Runs the method again on the UI thread, because every control touched below belongs to
        ' that thread.
        If Me.InvokeRequired Then
            Me.Invoke(New LoadCollationDelegate(AddressOf LoadCollationFromSQLServer))
            Exit Sub
        End If

        Dim TempConnection As New CYVETO.Framework.Data.ConnectionString(Configuration.CurrentConnectionString)

        ' Connects to tempdb rather than the configured catalog. The Provider keyword is removed
        ' because SqlConnection rejects connection strings that contain it.
        TempConnection.PropertySet("Initial Catalog", "tempdb")
        TempConnection.PropertyRemove("Provider")

        Dim cnn As New System.Data.SqlClient.SqlConnection(TempConnection.ConnectionString)

        Try
            cnn.Open()
        Catch ex As System.Data.SqlClient.SqlException
            pnlCollation.Enabled = False
            pnlCollationCheckOption.Enabled = False
            linkCollation.Text = "To work with collations you have to connect to SQL Server first."
            linkCollation.LinkArea = New LinkArea(0, 0)
            If cnn.State <> ConnectionState.Closed Then
                cnn.Close()
            End If
            Exit Sub
        End Try

        Try
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            Dim sqlVersion As SqlHelper.SQLServerVersion = clsLocalDataHandling.GetSQLServerVersion(TempConnection.ConnectionString)
            ' Only SQL Server 2000 and 2005 continue. This Exit Sub still runs the Finally block,
            ' which closes the connection, but it skips the text restore and Apply reset at the
            ' end.
            If sqlVersion <> SqlHelper.SQLServerVersion.Server2000 And sqlVersion <> SqlHelper.SQLServerVersion.Server2005 Then
                linkCollation.Text = "You cannot define database collation below SQL Server version 2000"
                pnlCollation.Enabled = False
                Exit Sub
            End If
            ' fn_helpcollations returns every collation the server supports. The name is aliased
            ' to CollationName so the combo's DisplayMember and ValueMember can bind to it.
            cmd.CommandText = "SELECT name AS CollationName from ::fn_helpcollations() ORDER BY name"

            Dim dt As New DataTable
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)

            ' Binding a new data source replaces the combo text, which is why the stored collation
            ' is written back afterwards for the custom choice.
            cboCollation.DataSource = dt
            cboCollation.DisplayMember = "CollationName"
            cboCollation.ValueMember = "CollationName"
        Catch ex As SqlClient.SqlException
            Dim errorMsgBox As String = "Error occured: " + Environment.NewLine + ex.Message + Environment.NewLine + Environment.NewLine + "Use application logon screen to connect to SQL Server"
            MessageBoxHelper.ShowError(Me, errorMsgBox)
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try

        If radOtherCollation.Checked Then
            cboCollation.Text = Configuration.DatabaseCollation
        End If

        ' Reached only after a successful open and version check. It leaves Apply disabled once
        ' the list is loaded.
        dataEntryControl1.ApplyButtonEnabled = False
    End Sub

#End Region

#Region " Save Data Set "

    Private Sub dsNamingConventionRowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
    End Sub

    ''' <summary>
    ''' RowChanging runs before each row edit is committed. The flag it sets tells SaveDataSet to
    ''' write the naming-convention table.
    ''' </summary>
    Private Sub dsNamingConventionRowChanging(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        updatedNamingConvention = True
        OptionsValueChanged(Nothing, e)
    End Sub

    ''' <summary>
    ''' Marks the standard-columns table for writing by SaveDataSet and reports the change.
    ''' </summary>
    Private Sub dsStandardColumnsRowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        updatedStandardColumns = True
        OptionsValueChanged(Nothing, e)
    End Sub

    Private Function GetUserConfirmed() As Boolean
        ' Returns True only when the user presses OK in the reset warning.
        Return (SqlAuditorMessageBox.WaringOkCancel(messageForResetToDefaultValue) = DialogResult.OK)
    End Function

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If ofdBrowse.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtISQLFileName.Text = ofdBrowse.FileName
        End If
    End Sub

    ''' <summary>
    ''' Restores the default USA collation choice and the collation rule's default options, then
    ''' refreshes the checkboxes from the reset rule.
    ''' </summary>
    Private Sub ResetCollation()
        radDefaultUSA.Checked = True
        Dim rule As Rules.RuleDbCollationVsUserDefinedCollation = DirectCast(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleDbCollationVsUserDefinedCollation), Rules.RuleDbCollationVsUserDefinedCollation)
        rule.ResetRuleOptions()

        chkCollationAllColumns.Checked = rule.MyRuleOption.CheckColumnCollation
        radCheckCollationAllDatabase.Checked = rule.MyRuleOption.IsCheckAllDatabase
        radCheckCollationCurrentDatabase.Checked = Not rule.MyRuleOption.IsCheckAllDatabase
    End Sub

    ' Call this method to reset the data in the Date Data part
    Private Sub btnResetDateData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetDateData.Click
        If GetUserConfirmed() Then
            ResetDateData()
        End If
    End Sub

    ''' <summary>
    ''' Restores small-datetime as the date type, reloads the validation settings and disables the
    ''' reset button until something changes again.
    ''' </summary>
    Private Sub ResetDateData()
        radSmallDateTime.Checked = True
        LoadDateTimeValidation()
        btnResetDateData.Enabled = False
    End Sub

    ''' <summary>
    ''' The order matters: rows are reset first, then the rule's options, and only then are the
    ''' naming-convention controls reloaded from the reset rule.
    ''' </summary>
    Private Sub btnResetNamingConventions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetNamingConventions.Click
        If GetUserConfirmed() Then
            ResetNamingConventions()
            Dim rule As Rules.RuleObjectPrefixViolatesConvention
            rule = DirectCast(CYVETOGeneral.RuleCollection.GetRule(ERuleID.RuleObjectPrefixViolatesConvention), Rules.RuleObjectPrefixViolatesConvention)
            rule.ResetRuleOptions()
            LoadRuleNamingConventionOptions()
        End If
    End Sub

    ''' <summary>
    ''' Copies each row's default prefix into its current prefix, and empties the prefix when no
    ''' default exists. Row edits raise the dataset's change events, so this marks the table for
    ''' saving.
    ''' </summary>
    Private Sub ResetNamingConventions()
        Dim row As CYVETO.SQLAuditor.RAD.Data.tblOptionNamingConventionsDataSet.tblOptionNamingConventionsRow
        For Each row In dsNamingConvention.tblOptionNamingConventions.Rows
            ' The null check must come first, because reading a null column through the typed
            ' PrefixDefaultValue property throws.
            If row.IsPrefixDefaultValueNull Then
                row.PrefixValue = String.Empty
            Else
                ' Comparison ignores case, so a prefix of "Tbl" with a default of "tbl" is left as
                ' it is.
                If row.PrefixValue <> row.PrefixDefaultValue Then
                    row.PrefixValue = row.PrefixDefaultValue
                End If
            End If
        Next
        btnResetNamingConventions.Enabled = False
    End Sub
    ''' <summary>
    ''' One handler serves both radio groups. It runs for the button being unchecked as well as the
    ''' one being checked, so it usually fires twice per click.
    ''' </summary>
    Private Sub radDefaultUSA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radDefaultUSA.CheckedChanged, radDefaultNonUSAEnglish.CheckedChanged, radOtherCollation.CheckedChanged, radCheckCollationAllDatabase.CheckedChanged, radCheckCollationCurrentDatabase.CheckedChanged

        ' Only the custom collation choice lets the user pick from cboCollation.
        If radOtherCollation.Checked Then
            cboCollation.Enabled = True
        Else
            cboCollation.Enabled = False
        End If

        btnResetCollation.Enabled = True
        btnResetAll.Enabled = True

        OptionsValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Every listed link label stores its target in Tag, which is passed to Process.Start, so the
    ''' shell opens it with its default handler.
    ''' </summary>
    Private Sub OpenLink(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles _
        lnklblDateData.LinkClicked, _
        lnkNamingConventions.LinkClicked, _
        linkInvalidCharInData.LinkClicked, _
        linkCollation.LinkClicked, _
        linkInvalidCharactersDescription.LinkClicked, _
        LinkLabel1.LinkClicked, _
        LinkLabel2.LinkClicked, _
        LinkLabel3.LinkClicked, _
        LinkLabel4.LinkClicked, _
        LinkNotForReplication.LinkClicked, _
        LinkCharacterColumn.LinkClicked, _
        linkAddCustomRule.LinkClicked, _
        linkStoredProcedureComments.LinkClicked, _
        linkStoredProcedureSystemPrefix.LinkClicked

        System.Diagnostics.Process.Start(DirectCast(sender, LinkLabel).Tag.ToString())
    End Sub

    ''' <summary>
    ''' The text panel is usable only while the consistency check is on.
    ''' </summary>
    Private Sub chkDataTypeConsistentCheckedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDataTypeConsistent.CheckedChanged
        pnlDataTypeText.Enabled = chkDataTypeConsistent.Checked
        OptionsValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' sender alone chooses the branch, and Checked is not tested, so the button losing its check
    ''' also runs its branch. Customize unlocks the grid for manual edits. The other two overwrite
    ''' every row with the rule defaults and lock the grid.
    ''' </summary>
    Private Sub rdbForEnglishCharacters_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbForEnglishCharacters.CheckedChanged, rdbForUnicodeCharacters.CheckedChanged, rdbForCustomizeCharacters.CheckedChanged
        'Set the rules use database default data type
        If sender Is rdbForCustomizeCharacters Then
            dgvRuleDataTypeCheck.Enabled = True
        Else
            Dim dt As DataTable = DirectCast(dgvRuleDataTypeCheck.DataSource, DataTable)
            If dt IsNot Nothing Then
                Dim rowIndex As Integer
                For Each dr As DataRow In dt.Rows
                    ' Column 0 holds the rule's OrderIndex. The loop goes through the whole rule
                    ' collection to find the rule with that index.
                    rowIndex = CInt(dr(0))

                    For Each rule As Rules.SQLAuditorRuleBase In CYVETOGeneral.RuleCollection
                        If rule.OrderIndex = rowIndex Then
                            Dim ruleOption As RuleDataTypeCheckOption = DirectCast(rule.RuleOption, RuleDataTypeCheckOption)
                            If sender Is rdbForEnglishCharacters Then
                                ' English keeps the rule's default direction, with From in column
                                ' 2 and To in column 3. Unicode swaps them. For example, a
                                ' varchar→nvarchar default becomes nvarchar→varchar.
                                dr(2) = ruleOption.FromDataType_DefaultValue
                                dr(3) = ruleOption.ToDataType_DefaultValue

                            Else
                                dr(2) = ruleOption.ToDataType_DefaultValue
                                dr(3) = ruleOption.FromDataType_DefaultValue
                            End If
                        End If
                    Next
                    dr(ETempTableField_RuleDataType.Enabled.ToString) = True
                Next
                ' AcceptChanges marks these rewritten rows as unchanged, so they no longer count
                ' as pending edits in the table.
                dt.AcceptChanges()
                dgvRuleDataTypeCheck.Enabled = False
            End If
        End If
        OptionsValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The custom date text box and its edit button are usable only while radCustom is checked.
    ''' </summary>
    Private Sub DateRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radCustom.CheckedChanged, radSmallDateTime.CheckedChanged, radDateTime.CheckedChanged
        txtCustomDateData.Enabled = radCustom.Checked
        btnEditCustomDateData.Enabled = radCustom.Checked
        OptionsValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Tests the sample comment against the regex with case ignored and with "." also matching line
    ''' breaks. Match searches anywhere in the text, so an unanchored pattern like "Author:" matches
    ''' "-- Author: x".
    ''' </summary>
    Private Sub btnTestStandardProcDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestStandardProcDescription.Click
        Dim sample As String = txtStandardProcDescription.Text
        Dim regularExpression As String = txtStandardProcDescriptionRegex.Text
        Dim rgx As Regex
        Try
            rgx = New Regex(regularExpression, RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Catch
            SqlAuditorMessageBox.ShowError(Me, "The regular expression is not valid.")
            Exit Sub
        End Try
        Dim mc As Match
        mc = rgx.Match(sample)

        If mc.Success Then
            SqlAuditorMessageBox.Show(Me, "The sample comment matches the regular expression.")
        Else
            SqlAuditorMessageBox.Show(Me, "The sample comment does not match the regular expression. Please rewrite it and try again.")
        End If
    End Sub

    ''' <summary>
    ''' One handler serves two reset buttons, and sender selects which text boxes get their
    ''' Configuration defaults. Only the clicked button is disabled afterwards, and Cancel changes
    ''' nothing.
    ''' </summary>
    Private Sub btnDefaultValueForSPComments_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnResetStoredProcedureSystemPrefix.Click, btnResetDefaultValueForSPComments.Click
        If SqlAuditorMessageBox.QuestionOkCancel(messageForResetToDefaultValue) = Windows.Forms.DialogResult.OK Then
            If sender Is btnResetStoredProcedureSystemPrefix Then
                txtStoredProcedureSystemPrefix.Text = Configuration.StoredProcedureSystemPrefixDefaultValue
            Else
                txtStandardProcDescriptionRegex.Text = Configuration.StandardProcDescriptionRegexDefaultValue
                txtStandardProcDescription.Text = Configuration.StandardProcDescriptionDefaultValue
            End If
            CType(sender, Button).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the naming-convention and standard-column tables back to the OleDb data source, but
    ''' only those whose edit flag is set. Each write builds a fresh adapter with generated
    ''' commands.
    ''' </summary>
    Private Function SaveDataSet() As Boolean
        Dim con As New OleDb.OleDbConnection(CYVETOGeneral.gstrCnnStrAccessAuditorData)

        If updatedNamingConvention Then
            ' The command builder derives INSERT, UPDATE and DELETE commands from this SELECT. The
            ' square-bracket quotes wrap table and column names in those commands.
            Dim da As New OleDb.OleDbDataAdapter("select * from tblOptionNamingConventions", con)
            Dim cb As New OleDb.OleDbCommandBuilder(da)

            cb.QuotePrefix = "["
            cb.QuoteSuffix = "]"

            ' Update opens and closes the closed connection itself and applies every added,
            ' modified and deleted row. A failed row raises an exception, which propagates out of
            ' this function.
            Dim rowCount As Integer = da.Update(dsNamingConvention.tblOptionNamingConventions)

            updatedNamingConvention = (rowCount >= 0)
            ' Refreshes NamingConventions after the table has been written.
            NamingConventions.Reload()
        End If

        If updatedStandardColumns Then
            Dim da As New OleDb.OleDbDataAdapter("select * from tblOptionStandardColumns", con)
            Dim cb As New OleDb.OleDbCommandBuilder(da)

            cb.QuotePrefix = "["
            cb.QuoteSuffix = "]"

            Dim rowCount As Integer = da.Update(dsStandardColumns.tblOptionStandardColumns)

            updatedStandardColumns = (rowCount >= 0)
            ' Reloading after the update gives the added rows the IDs the data file gave them, so a
            ' later delete or reset in this session finds them.
            LoadStandardColumnData()
        End If


        ' Reaching this line means every flagged table was written. Failures leave the function as
        ' exceptions instead of a False result.
        Return True

    End Function

#End Region

End Class
