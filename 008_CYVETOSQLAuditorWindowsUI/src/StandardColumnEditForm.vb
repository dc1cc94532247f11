' A dialog for creating or editing one standard-column row, with the data-type dropdown filled
' from the data-type table passed in. In edit mode the constructor copies the row into the
' controls. Only the OK path writes them back through SaveData, so Cancel leaves the row
' untouched. The OK button's state is recomputed by both the name's TextChanged handler and the
' type's SelectedIndexChanged handler. Picking a type looks up its table row to drive the default
' value, the data length and whether the length can be edited.
Option Compare Text

Imports CYVETO.SQLAuditor.RAD.Data
Imports CYVETO.SQLAuditor.Business.OptionDataTypesDataSet

Public Class StandardColumnEditForm

#Region " Fields "

    ''' <summary>
    ''' Decides whether a name guesses a type and a type fills in defaults (NewRecord), or the row
    ''' is loaded first (EditRecord).
    ''' </summary>
    Private m_editType As EnumEditFormType
    Private m_tblDataType As CYVETO.SQLAuditor.Business.OptionDataTypesDataSet.tblOptionsDataTypeDataTable
    Private m_row As tblOptionStandardColumnsDataSet.tblOptionStandardColumnsRow
    ''' <summary>
    ''' False when the caller forbids timestamp; both validation handlers then block OK for that
    ''' type.
    ''' </summary>
    Private m_canBeTimestampDataType As Boolean = True
#End Region


#Region " Constructor "

    Public Sub New(ByVal editType As EnumEditFormType, _
                    ByVal tblDataType As CYVETO.SQLAuditor.Business.OptionDataTypesDataSet.tblOptionsDataTypeDataTable, _
                    ByVal standardColumnRow As CYVETO.SQLAuditor.RAD.Data.tblOptionStandardColumnsDataSet.tblOptionStandardColumnsRow, _
                    ByVal allowTimestampDatatype As Boolean)
        MyBase.New()
        InitializeComponent()

        m_editType = editType
        m_row = standardColumnRow
        m_tblDataType = tblDataType
        Me.m_canBeTimestampDataType = allowTimestampDatatype

        ' Items are added before LoadData so that assigning SelectedItem there can match an
        ' existing entry.
        For Each row As CYVETO.SQLAuditor.Business.OptionDataTypesDataSet.tblOptionsDataTypeRow In m_tblDataType.Rows
            cmbDataType.Items.Add(row.Name)
        Next

        ' For a new record the controls keep their designer defaults, and m_row is only filled
        ' when OK is clicked.
        If editType = EnumEditFormType.EditRecord Then
            LoadData()
            lblTitle.Text = String.Format("Edit Standard Column - {0}", m_row.ColumnName)
        End If
    End Sub


#End Region


#Region " Form Functionality "

    Private Sub StandardColumnEditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ActiveControl = Me.txtColumnName
        ' Runs the name check once at startup, so an empty name disables OK and shows the error
        ' icon straight away.
        Call txtColumnName_TextChanged(Me, e)
    End Sub

    Private Sub LoadData()
        txtColumnName.Text = m_row.ColumnName
        txtDefaultValue.Text = m_row.DefaultValue
        ' Description is nullable, so the null check comes before reading the typed property.
        If m_row.IsDescriptionNull Then
            txtDescription.Text = String.Empty
        Else
            txtDescription.Text = m_row.Description
        End If
        ' Assigning SelectedItem raises SelectedIndexChanged, which may reset the length; the next
        ' line then restores the stored length.
        cmbDataType.SelectedItem = m_row.Datatype

        ctlDataLength.Value = m_row.DataLength
        chkAllowNull.Checked = m_row.AllowNulls
        chkWichCheck.Checked = m_row.WithCheck
    End Sub

    Private Sub SaveData()
        m_row.ColumnName = txtColumnName.Text
        m_row.DefaultValue = txtDefaultValue.Text
        m_row.Description = txtDescription.Text
        ' Stores the item text, which is the type Name added in the constructor.
        m_row.Datatype = cmbDataType.SelectedItem.ToString
        m_row.DataLength = CInt(ctlDataLength.Value)
        m_row.AllowNulls = chkAllowNull.Checked
        m_row.WithCheck = chkWichCheck.Checked
    End Sub

#End Region
   
    Private Sub txtColumnName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColumnName.TextChanged
        ' OK is enabled only for a nonblank name, and never for timestamp while timestamp is
        ' disallowed.
        Me.dataEntryControl1.OKButtonEnabled = txtColumnName.Text.Trim.Length > 0 AndAlso _
            Not (cmbDataType.Text.ToLower = "timestamp" AndAlso Not m_canBeTimestampDataType)

        If txtColumnName.Text.Trim.Length > 0 Then
            ErrorProvider1.SetError(txtColumnName, String.Empty)
        Else
            ErrorProvider1.SetIconPadding(txtColumnName, 8)
            ErrorProvider1.SetError(txtColumnName, String.Format("Please entry a valid column name."))
        End If

    End Sub


    Private Sub txtColumnName_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtColumnName.LostFocus

        ' Only guesses for new records with no type chosen yet. For example, "CreatedDate" gives
        ' datetime and "Name" gives char; the selection then fires SelectedIndexChanged, which
        ' fills in the defaults.
        If m_editType = EnumEditFormType.NewRecord AndAlso (cmbDataType.Text = String.Empty) Then
            Dim columnName As String = Me.txtColumnName.Text.ToLower.Trim()
            If columnName.IndexOf("date") >= 0 Or columnName.IndexOf("time") >= 0 Then
                Me.cmbDataType.SelectedItem = "datetime"
            Else
                Me.cmbDataType.SelectedItem = "char"
            End If
        End If

    End Sub


    Private Sub cmbDataType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDataType.SelectedIndexChanged
        ' Matches the typed text against type names regardless of case.
        Dim row As tblOptionsDataTypeRow = FindDataType(cmbDataType.Text)

        If cmbDataType.Text.ToLower = "timestamp" AndAlso Not m_canBeTimestampDataType Then
            ErrorProvider1.SetError(cmbDataType, String.Format("There is already a timestamp column in the standard columns."))
            dataEntryControl1.OKButtonEnabled = False
        Else
            ErrorProvider1.SetError(cmbDataType, String.Empty)
            dataEntryControl1.OKButtonEnabled = txtColumnName.Text.Trim.Length > 0

            ' A new record takes the type's default value and length. An edited record keeps its
            ' length unless the type's length is fixed.
            If m_editType = EnumEditFormType.NewRecord Then
                txtDefaultValue.Text = row.DefaultValue

                ' Clamps the type's length into the control's Minimum to Maximum range before
                ' assigning it.
                If row.DataLength > ctlDataLength.Maximum Then
                    ctlDataLength.Value = ctlDataLength.Maximum
                ElseIf row.DataLength < ctlDataLength.Minimum Then
                    ctlDataLength.Value = ctlDataLength.Minimum
                Else
                    ctlDataLength.Value = row.DataLength
                End If
            ElseIf Not row.Changeable Then
                If row.DataLength > ctlDataLength.Maximum Then
                    ctlDataLength.Value = ctlDataLength.Maximum
                ElseIf row.DataLength < ctlDataLength.Minimum Then
                    ctlDataLength.Value = ctlDataLength.Minimum
                Else
                    ctlDataLength.Value = row.DataLength
                End If
            End If
            ' A type whose length is not Changeable locks the length control.
            ctlDataLength.Enabled = row.Changeable
        End If


    End Sub

    Private Sub dataEntryControl1_CancelClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataEntryControl1.CancelClicked
        Me.Close()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub dataEntryControl1_OKClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataEntryControl1.OKClicked
        ' Saves before closing so a caller reading the row after the dialog sees the edits.
        SaveData()
        Me.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Returns the first row whose name matches ignoring case, or Nothing when none matches.
    ''' </summary>
    Private Function FindDataType(ByVal strDataType As String) As tblOptionsDataTypeRow
        For Each row As tblOptionsDataTypeRow In m_tblDataType.Rows
            If row.Name.ToLower = strDataType.ToLower Then
                Return row
            End If
        Next

        Return Nothing
    End Function

End Class
