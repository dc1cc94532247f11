Partial Class ctl11Registered
    Inherits WizardPage

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents lblNameTitle As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblAddressTitle As System.Windows.Forms.Label
    Friend WithEvents lblCompanyTitle As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblRegistered As System.Windows.Forms.Label
    Friend WithEvents registeredPanel As System.Windows.Forms.Panel
    Friend WithEvents lblCYVETOInfo As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCYVETOInfo = New System.Windows.Forms.Label
        Me.lblAddressTitle = New System.Windows.Forms.Label
        Me.lblCompanyTitle = New System.Windows.Forms.Label
        Me.lblNameTitle = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.lblAddress = New System.Windows.Forms.Label
        Me.lblRegistered = New System.Windows.Forms.Label
        Me.registeredPanel = New System.Windows.Forms.Panel
        Me.registeredPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCYVETOInfo
        '
        Me.lblCYVETOInfo.BackColor = System.Drawing.Color.Yellow
        Me.lblCYVETOInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCYVETOInfo.ForeColor = System.Drawing.Color.Black
        Me.lblCYVETOInfo.Location = New System.Drawing.Point(8, 296)
        Me.lblCYVETOInfo.Name = "lblCYVETOInfo"
        Me.lblCYVETOInfo.Size = New System.Drawing.Size(432, 16)
        Me.lblCYVETOInfo.TabIndex = 8
        Me.lblCYVETOInfo.Text = "The information displayed here is stored in a encrypted xml file on there local dr" & _
        "ive"
        Me.lblCYVETOInfo.Visible = False
        '
        'lblAddressTitle
        '
        Me.lblAddressTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAddressTitle.ForeColor = System.Drawing.Color.Black
        Me.lblAddressTitle.Location = New System.Drawing.Point(96, 80)
        Me.lblAddressTitle.Name = "lblAddressTitle"
        Me.lblAddressTitle.Size = New System.Drawing.Size(56, 16)
        Me.lblAddressTitle.TabIndex = 6
        Me.lblAddressTitle.Text = "Address:"
        '
        'lblCompanyTitle
        '
        Me.lblCompanyTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCompanyTitle.ForeColor = System.Drawing.Color.Black
        Me.lblCompanyTitle.Location = New System.Drawing.Point(96, 56)
        Me.lblCompanyTitle.Name = "lblCompanyTitle"
        Me.lblCompanyTitle.Size = New System.Drawing.Size(56, 16)
        Me.lblCompanyTitle.TabIndex = 4
        Me.lblCompanyTitle.Text = "Company:"
        '
        'lblNameTitle
        '
        Me.lblNameTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblNameTitle.ForeColor = System.Drawing.Color.Black
        Me.lblNameTitle.Location = New System.Drawing.Point(96, 32)
        Me.lblNameTitle.Name = "lblNameTitle"
        Me.lblNameTitle.Size = New System.Drawing.Size(56, 16)
        Me.lblNameTitle.TabIndex = 2
        Me.lblNameTitle.Text = "Name:"
        '
        'lblMessage
        '
        Me.lblMessage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMessage.ForeColor = System.Drawing.Color.Black
        Me.lblMessage.Location = New System.Drawing.Point(16, 24)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(424, 96)
        Me.lblMessage.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblName.ForeColor = System.Drawing.Color.Black
        Me.lblName.Location = New System.Drawing.Point(160, 32)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(272, 16)
        Me.lblName.TabIndex = 3
        '
        'lblCompany
        '
        Me.lblCompany.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCompany.ForeColor = System.Drawing.Color.Black
        Me.lblCompany.Location = New System.Drawing.Point(160, 56)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(272, 16)
        Me.lblCompany.TabIndex = 5
        '
        'lblAddress
        '
        Me.lblAddress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAddress.ForeColor = System.Drawing.Color.Black
        Me.lblAddress.Location = New System.Drawing.Point(160, 80)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(272, 64)
        Me.lblAddress.TabIndex = 7
        '
        'lblRegistered
        '
        Me.lblRegistered.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRegistered.ForeColor = System.Drawing.Color.Black
        Me.lblRegistered.Location = New System.Drawing.Point(16, 8)
        Me.lblRegistered.Name = "lblRegistered"
        Me.lblRegistered.Size = New System.Drawing.Size(136, 16)
        Me.lblRegistered.TabIndex = 1
        Me.lblRegistered.Text = "You are registered as..."
        '
        'registeredPanel
        '
        Me.registeredPanel.Controls.Add(Me.lblCompanyTitle)
        Me.registeredPanel.Controls.Add(Me.lblNameTitle)
        Me.registeredPanel.Controls.Add(Me.lblRegistered)
        Me.registeredPanel.Controls.Add(Me.lblCompany)
        Me.registeredPanel.Controls.Add(Me.lblAddress)
        Me.registeredPanel.Controls.Add(Me.lblAddressTitle)
        Me.registeredPanel.Controls.Add(Me.lblName)
        Me.registeredPanel.Location = New System.Drawing.Point(0, 136)
        Me.registeredPanel.Name = "registeredPanel"
        Me.registeredPanel.Size = New System.Drawing.Size(456, 152)
        Me.registeredPanel.TabIndex = 9
        '
        'ctl11Registered
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.registeredPanel)
        Me.Controls.Add(Me.lblCYVETOInfo)
        Me.Controls.Add(Me.lblMessage)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctl11Registered"
        Me.Size = New System.Drawing.Size(456, 344)
        Me.registeredPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
