<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1001:TypesThatOwnDisposableFieldsShouldBeDisposable")> _
Partial Class Page05b1Relationships
    Inherits CYVETO.SQLAuditor.WindowsUI.ContentWizardPage

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grpInformation As System.Windows.Forms.GroupBox
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnforceRelationship As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeFromReplication As System.Windows.Forms.CheckBox
    Friend WithEvents chkCascadeUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents chkCascadeDelete As System.Windows.Forms.CheckBox
    Friend WithEvents chkCheckExistingdata As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Page05b1Relationships))
        Me.grpInformation = New System.Windows.Forms.GroupBox
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkEnforceRelationship = New System.Windows.Forms.CheckBox
        Me.chkExcludeFromReplication = New System.Windows.Forms.CheckBox
        Me.chkCascadeUpdate = New System.Windows.Forms.CheckBox
        Me.chkCascadeDelete = New System.Windows.Forms.CheckBox
        Me.chkCheckExistingdata = New System.Windows.Forms.CheckBox
        Me.grpInformation.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpInformation
        '
        Me.grpInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpInformation.Controls.Add(Me.txtNote)
        Me.grpInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpInformation.Location = New System.Drawing.Point(24, 124)
        Me.grpInformation.Name = "grpInformation"
        Me.grpInformation.Size = New System.Drawing.Size(592, 136)
        Me.grpInformation.TabIndex = 36
        Me.grpInformation.TabStop = False
        Me.grpInformation.Text = "Information"
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.Location = New System.Drawing.Point(7, 22)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNote.Size = New System.Drawing.Size(585, 108)
        Me.txtNote.TabIndex = 35
        Me.txtNote.Text = resources.GetString("txtNote.Text")
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.chkEnforceRelationship)
        Me.GroupBox2.Controls.Add(Me.chkExcludeFromReplication)
        Me.GroupBox2.Controls.Add(Me.chkCascadeUpdate)
        Me.GroupBox2.Controls.Add(Me.chkCascadeDelete)
        Me.GroupBox2.Controls.Add(Me.chkCheckExistingdata)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(24, 268)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(592, 136)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options"
        '
        'chkEnforceRelationship
        '
        Me.chkEnforceRelationship.Checked = True
        Me.chkEnforceRelationship.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnforceRelationship.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEnforceRelationship.Location = New System.Drawing.Point(8, 23)
        Me.chkEnforceRelationship.Name = "chkEnforceRelationship"
        Me.chkEnforceRelationship.Size = New System.Drawing.Size(202, 35)
        Me.chkEnforceRelationship.TabIndex = 8
        Me.chkEnforceRelationship.Text = "&Enforce Relationship For Insert And Update  (recommended)"
        '
        'chkExcludeFromReplication
        '
        Me.chkExcludeFromReplication.Checked = True
        Me.chkExcludeFromReplication.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExcludeFromReplication.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkExcludeFromReplication.Location = New System.Drawing.Point(233, 60)
        Me.chkExcludeFromReplication.Name = "chkExcludeFromReplication"
        Me.chkExcludeFromReplication.Size = New System.Drawing.Size(202, 36)
        Me.chkExcludeFromReplication.TabIndex = 8
        Me.chkExcludeFromReplication.Text = "E&xclude Relationship from Replication Operations (recommended)"
        '
        'chkCascadeUpdate
        '
        Me.chkCascadeUpdate.Checked = True
        Me.chkCascadeUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCascadeUpdate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCascadeUpdate.Location = New System.Drawing.Point(26, 60)
        Me.chkCascadeUpdate.Name = "chkCascadeUpdate"
        Me.chkCascadeUpdate.Size = New System.Drawing.Size(184, 37)
        Me.chkCascadeUpdate.TabIndex = 8
        Me.chkCascadeUpdate.Text = "Cascade &Update Related Fields  (recommended)"
        '
        'chkCascadeDelete
        '
        Me.chkCascadeDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCascadeDelete.Location = New System.Drawing.Point(26, 97)
        Me.chkCascadeDelete.Name = "chkCascadeDelete"
        Me.chkCascadeDelete.Size = New System.Drawing.Size(184, 27)
        Me.chkCascadeDelete.TabIndex = 8
        Me.chkCascadeDelete.Text = "Cascade &Delete Related Fields"
        '
        'chkCheckExistingdata
        '
        Me.chkCheckExistingdata.Checked = True
        Me.chkCheckExistingdata.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCheckExistingdata.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCheckExistingdata.Location = New System.Drawing.Point(233, 23)
        Me.chkCheckExistingdata.Name = "chkCheckExistingdata"
        Me.chkCheckExistingdata.Size = New System.Drawing.Size(202, 36)
        Me.chkCheckExistingdata.TabIndex = 8
        Me.chkCheckExistingdata.Text = "&Check Existing Data on Creation  (recommended)"
        '
        'BackButtonState
        '
        Me.BackButtonState.Text = "< Back"
        '
        'CancelButtonState
        '
        Me.CancelButtonState.Text = "Close"
        '
        'Page05b1Relationships
        '
        Me.Controls.Add(Me.grpInformation)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "Page05b1Relationships"
        Me.grpInformation.ResumeLayout(False)
        Me.grpInformation.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
