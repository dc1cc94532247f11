Partial Class Page02DataSource
    Inherits MainContentWizardPage

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lnkPoolingInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents txtCnnString As System.Windows.Forms.RichTextBox
    Friend WithEvents txtSampleCnnString As System.Windows.Forms.RichTextBox
    Friend WithEvents radSampleDatabase As System.Windows.Forms.RadioButton
    Friend WithEvents radMyDatabase As System.Windows.Forms.RadioButton
    Friend WithEvents lblCommandTimeout As System.Windows.Forms.Label
    Friend WithEvents lblConnectionTimeout As System.Windows.Forms.Label
    Friend WithEvents lblTimeoutsDescription As System.Windows.Forms.Label
    Friend WithEvents lblTimeouts As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnConfigureSampleDatabase As System.Windows.Forms.Button
    Friend WithEvents btnBuild As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents txtTimeOut As System.Windows.Forms.TextBox
    Friend WithEvents txtCmdTimeout As System.Windows.Forms.TextBox
    Friend WithEvents radNoDatabase As System.Windows.Forms.RadioButton

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCommandTimeout = New System.Windows.Forms.Label
        Me.lblConnectionTimeout = New System.Windows.Forms.Label
        Me.lblTimeoutsDescription = New System.Windows.Forms.Label
        Me.lblTimeouts = New System.Windows.Forms.Label
        Me.lnkPoolingInfo = New System.Windows.Forms.LinkLabel
        Me.txtCnnString = New System.Windows.Forms.RichTextBox
        Me.txtSampleCnnString = New System.Windows.Forms.RichTextBox
        Me.radSampleDatabase = New System.Windows.Forms.RadioButton
        Me.radMyDatabase = New System.Windows.Forms.RadioButton
        Me.radNoDatabase = New System.Windows.Forms.RadioButton
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.btnConfigureSampleDatabase = New System.Windows.Forms.Button
        Me.btnBuild = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.txtTimeOut = New System.Windows.Forms.TextBox
        Me.txtCmdTimeout = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblCommandTimeout
        '
        Me.lblCommandTimeout.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCommandTimeout.Location = New System.Drawing.Point(416, 366)
        Me.lblCommandTimeout.Name = "lblCommandTimeout"
        Me.lblCommandTimeout.Size = New System.Drawing.Size(156, 16)
        Me.lblCommandTimeout.TabIndex = 48
        Me.lblCommandTimeout.Text = "Seconds until command timeout"
        Me.lblCommandTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblConnectionTimeout
        '
        Me.lblConnectionTimeout.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblConnectionTimeout.Location = New System.Drawing.Point(132, 366)
        Me.lblConnectionTimeout.Name = "lblConnectionTimeout"
        Me.lblConnectionTimeout.Size = New System.Drawing.Size(214, 16)
        Me.lblConnectionTimeout.TabIndex = 47
        Me.lblConnectionTimeout.Text = "Seconds until database connection timeout"
        Me.lblConnectionTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTimeoutsDescription
        '
        Me.lblTimeoutsDescription.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTimeoutsDescription.Location = New System.Drawing.Point(44, 332)
        Me.lblTimeoutsDescription.Name = "lblTimeoutsDescription"
        Me.lblTimeoutsDescription.Size = New System.Drawing.Size(486, 28)
        Me.lblTimeoutsDescription.TabIndex = 46
        Me.lblTimeoutsDescription.Text = "Enter the timeout values in seconds for connecting to a database and running comm" & _
            "ands. The default for connecting is 5 seconds, and the default for running a com" & _
            "mand is 30 seconds."
        '
        'lblTimeouts
        '
        Me.lblTimeouts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTimeouts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTimeouts.Location = New System.Drawing.Point(24, 316)
        Me.lblTimeouts.Name = "lblTimeouts"
        Me.lblTimeouts.Size = New System.Drawing.Size(80, 12)
        Me.lblTimeouts.TabIndex = 43
        Me.lblTimeouts.Text = "Timeouts"
        '
        'lnkPoolingInfo
        '
        Me.lnkPoolingInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkPoolingInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPoolingInfo.LinkArea = New System.Windows.Forms.LinkArea(8, 14)
        Me.lnkPoolingInfo.Location = New System.Drawing.Point(44, 254)
        Me.lnkPoolingInfo.Name = "lnkPoolingInfo"
        Me.lnkPoolingInfo.Size = New System.Drawing.Size(372, 16)
        Me.lnkPoolingInfo.TabIndex = 41
        Me.lnkPoolingInfo.TabStop = True
        Me.lnkPoolingInfo.Tag = "http://www.vendor.example/KB/KB.aspx?KBID=Q600469"
        Me.lnkPoolingInfo.Text = "See our Knowledge Base on why we use 'pooling=false'"
        Me.lnkPoolingInfo.UseCompatibleTextRendering = True
        '
        'txtCnnString
        '
        Me.txtCnnString.Enabled = False
        Me.txtCnnString.Location = New System.Drawing.Point(44, 208)
        Me.txtCnnString.Name = "txtCnnString"
        Me.txtCnnString.Size = New System.Drawing.Size(488, 44)
        Me.txtCnnString.TabIndex = 39
        Me.txtCnnString.Text = "Integrated Security=SSPI;Persist Security Info=False;Initial Catalog=NorreTor" & _
            "NorthwindSample;" & Global.Microsoft.VisualBasic.ChrW(10) & "Data Source=(local);pooling=false;Connect Timeout=30"
        '
        'txtSampleCnnString
        '
        Me.txtSampleCnnString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSampleCnnString.BackColor = System.Drawing.SystemColors.Control
        Me.txtSampleCnnString.Location = New System.Drawing.Point(44, 142)
        Me.txtSampleCnnString.Name = "txtSampleCnnString"
        Me.txtSampleCnnString.ReadOnly = True
        Me.txtSampleCnnString.Size = New System.Drawing.Size(488, 44)
        Me.txtSampleCnnString.TabIndex = 29
        Me.txtSampleCnnString.Text = "Integrated Security=SSPI;Persist Security Info=False;Initial Catalog=NorreTor" & _
            "NorthwindSample;" & Global.Microsoft.VisualBasic.ChrW(10) & "Data Source=(local);pooling=false;Connect Timeout=30"
        '
        'radSampleDatabase
        '
        Me.radSampleDatabase.Checked = True
        Me.radSampleDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radSampleDatabase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.radSampleDatabase.Location = New System.Drawing.Point(24, 124)
        Me.radSampleDatabase.Name = "radSampleDatabase"
        Me.radSampleDatabase.Size = New System.Drawing.Size(140, 16)
        Me.radSampleDatabase.TabIndex = 53
        Me.radSampleDatabase.TabStop = True
        Me.radSampleDatabase.Text = "&Sample Database"
        '
        'radMyDatabase
        '
        Me.radMyDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radMyDatabase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.radMyDatabase.Location = New System.Drawing.Point(24, 190)
        Me.radMyDatabase.Name = "radMyDatabase"
        Me.radMyDatabase.Size = New System.Drawing.Size(140, 18)
        Me.radMyDatabase.TabIndex = 53
        Me.radMyDatabase.Text = "&My Database"
        '
        'radNoDatabase
        '
        Me.radNoDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radNoDatabase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.radNoDatabase.Location = New System.Drawing.Point(24, 272)
        Me.radNoDatabase.Name = "radNoDatabase"
        Me.radNoDatabase.Size = New System.Drawing.Size(140, 18)
        Me.radNoDatabase.TabIndex = 53
        Me.radNoDatabase.Text = "&No Database"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.LinkLabel1.Location = New System.Drawing.Point(44, 292)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(496, 16)
        Me.LinkLabel1.TabIndex = 41
        Me.LinkLabel1.Tag = ""
        Me.LinkLabel1.Text = "Select this option if you do not have SQL Server installed and just want to brows" & _
            "e the application."
        '
        'btnConfigureSampleDatabase
        '
        Me.btnConfigureSampleDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnConfigureSampleDatabase.Location = New System.Drawing.Point(541, 142)
        Me.btnConfigureSampleDatabase.Name = "btnConfigureSampleDatabase"
        Me.btnConfigureSampleDatabase.Size = New System.Drawing.Size(75, 23)
        Me.btnConfigureSampleDatabase.TabIndex = 55
        Me.btnConfigureSampleDatabase.Text = "&Configure... "
        Me.btnConfigureSampleDatabase.UseVisualStyleBackColor = True
        '
        'btnBuild
        '
        Me.btnBuild.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBuild.Location = New System.Drawing.Point(541, 208)
        Me.btnBuild.Name = "btnBuild"
        Me.btnBuild.Size = New System.Drawing.Size(75, 23)
        Me.btnBuild.TabIndex = 55
        Me.btnBuild.Text = "&Select..."
        Me.btnBuild.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReset.Location = New System.Drawing.Point(541, 332)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 55
        Me.btnReset.Text = "&Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'txtTimeOut
        '
        Me.txtTimeOut.Location = New System.Drawing.Point(83, 363)
        Me.txtTimeOut.Name = "txtTimeOut"
        Me.txtTimeOut.Size = New System.Drawing.Size(43, 21)
        Me.txtTimeOut.TabIndex = 56
        Me.txtTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCmdTimeout
        '
        Me.txtCmdTimeout.Location = New System.Drawing.Point(367, 363)
        Me.txtCmdTimeout.Name = "txtCmdTimeout"
        Me.txtCmdTimeout.Size = New System.Drawing.Size(43, 21)
        Me.txtCmdTimeout.TabIndex = 56
        Me.txtCmdTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Page02DataSource
        '
        Me.BackButtonState.Text = "< Back"
        Me.CancelButtonState.Text = "Close"
        Me.Controls.Add(Me.txtCmdTimeout)
        Me.Controls.Add(Me.txtTimeOut)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnBuild)
        Me.Controls.Add(Me.btnConfigureSampleDatabase)
        Me.Controls.Add(Me.radSampleDatabase)
        Me.Controls.Add(Me.lblCommandTimeout)
        Me.Controls.Add(Me.lblConnectionTimeout)
        Me.Controls.Add(Me.lblTimeoutsDescription)
        Me.Controls.Add(Me.lblTimeouts)
        Me.Controls.Add(Me.lnkPoolingInfo)
        Me.Controls.Add(Me.txtCnnString)
        Me.Controls.Add(Me.txtSampleCnnString)
        Me.Controls.Add(Me.radMyDatabase)
        Me.Controls.Add(Me.radNoDatabase)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Name = "Page02DataSource"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
