Partial Class Page03ProcessSchema
    Inherits CYVETO.SQLAuditor.WindowsUI.MainContentWizardPage

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents optProcess As System.Windows.Forms.RadioButton
    Friend WithEvents optSkip As System.Windows.Forms.RadioButton
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents StatusControl1 As CYVETO.Framework.WindowsUI.StatusControl
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.optProcess = New System.Windows.Forms.RadioButton
        Me.optSkip = New System.Windows.Forms.RadioButton
        Me.lblCaption = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.StatusControl1 = New CYVETO.Framework.WindowsUI.StatusControl
        Me.SuspendLayout()
        '
        'optProcess
        '
        Me.optProcess.Checked = True
        Me.optProcess.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optProcess.Location = New System.Drawing.Point(40, 228)
        Me.optProcess.Name = "optProcess"
        Me.optProcess.Size = New System.Drawing.Size(111, 27)
        Me.optProcess.TabIndex = 1
        Me.optProcess.TabStop = True
        Me.optProcess.Text = "&Refresh"
        '
        'optSkip
        '
        Me.optSkip.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optSkip.Location = New System.Drawing.Point(40, 260)
        Me.optSkip.Name = "optSkip"
        Me.optSkip.Size = New System.Drawing.Size(111, 28)
        Me.optSkip.TabIndex = 0
        Me.optSkip.Text = "S&kip"
        '
        'lblCaption
        '
        Me.lblCaption.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCaption.Location = New System.Drawing.Point(24, 124)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(124, 16)
        Me.lblCaption.TabIndex = 35
        Me.lblCaption.Text = "Refresh Schema"
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblInfo.Location = New System.Drawing.Point(40, 152)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(576, 64)
        Me.lblInfo.TabIndex = 36
        Me.lblInfo.Text = "Information..."
        '
        'StatusControl1
        '
        Me.StatusControl1.ButtonAlign = CYVETO.Framework.WindowsUI.VerticalAlignment.Top
        Me.StatusControl1.ButtonText = "&Configure"
        Me.StatusControl1.Location = New System.Drawing.Point(23, 336)
        Me.StatusControl1.Name = "StatusControl1"
        Me.StatusControl1.Size = New System.Drawing.Size(595, 40)
        Me.StatusControl1.StatusMessage = "You haven't refreshed database."
        Me.StatusControl1.TabIndex = 38
        '
        'Page03ProcessSchema
        '
        Me.BackButtonState.Text = "< Back"
        Me.CancelButtonState.Text = "Close"
        Me.Controls.Add(Me.StatusControl1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.optProcess)
        Me.Controls.Add(Me.optSkip)
        Me.Name = "Page03ProcessSchema"
        Me.ResumeLayout(False)

    End Sub

End Class
