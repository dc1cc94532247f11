<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigureSampleDatabaseForm
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.   
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DBConfig1 As CYVETO.Framework.Data.SqlServer.DBConfig = New CYVETO.Framework.Data.SqlServer.DBConfig()
        Me.dataEntryControl1 = New CYVETO.Framework.WindowsUI.DataEntryControl()
        Me.ctlDatabaseSetup = New CYVETO.Framework.Data.SqlServer.WindowsUI.DatabaseSetupControl()
        Me.SuspendLayout()
        '
        'dataEntryControl1
        '
        Me.dataEntryControl1.AcceptButton = CYVETO.Framework.WindowsUI.DataEntryButtons.OK
        Me.dataEntryControl1.ApplyButtonEnabled = True
        Me.dataEntryControl1.ApplyButtonVisible = False
        Me.dataEntryControl1.CancelButton = CYVETO.Framework.WindowsUI.DataEntryButtons.Cancel
        Me.dataEntryControl1.CancelButtonEnabled = True
        Me.dataEntryControl1.CancelButtonVisible = True
        Me.dataEntryControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dataEntryControl1.Location = New System.Drawing.Point(0, 495)
        Me.dataEntryControl1.Name = "dataEntryControl1"
        Me.dataEntryControl1.OKButtonEnabled = True
        Me.dataEntryControl1.OKButtonText = "OK"
        Me.dataEntryControl1.OKButtonVisible = True
        Me.dataEntryControl1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.dataEntryControl1.RightMargin = 12
        Me.dataEntryControl1.Size = New System.Drawing.Size(510, 40)
        Me.dataEntryControl1.TabIndex = 16
        '
        'ctlDatabaseSetup
        '
        DBConfig1.CanUserDropDatabase = True
        DBConfig1.CreateScriptsPath = ""
        DBConfig1.DatabaseNamePlaceholder = "[DatabaseNamePlaceHolder]"
        DBConfig1.FileList = Nothing
        DBConfig1.FileList_object = Nothing
        DBConfig1.IsDatabaseNameEnforced = False
        DBConfig1.IsNew = True
        DBConfig1.IsReconcile = False
        DBConfig1.IsSampleDatabaseNameEnforced = False
        DBConfig1.IsTrial = False
        DBConfig1.IsUpgrade = False
        DBConfig1.NewDatabaseName = ""
        DBConfig1.PostCreateScriptsPath = ""
        DBConfig1.PostUpgradeScriptsPath = ""
        DBConfig1.PreUpgradeScriptsPath = ""
        DBConfig1.ProductName = ""
        DBConfig1.SampleDatabaseName = ""
        DBConfig1.SampleScriptsPath = ""
        DBConfig1.SamplesIncluded = False
        DBConfig1.SamplesPublished = False
        DBConfig1.ShouldAutoDisconnectUsers = True
        DBConfig1.ShouldAutoDropDatabase = False
        DBConfig1.ShouldCreateSamples = False
        DBConfig1.ShouldUpdateVersionTable = True
        DBConfig1.Task = CYVETO.Framework.Data.SqlServer.DBConfig.RunTask.Create
        DBConfig1.UpgradeScriptsPath = ""
        Me.ctlDatabaseSetup.Configuration = DBConfig1
        Me.ctlDatabaseSetup.Description = "Configure the SQL Database that you want to connect to."
        Me.ctlDatabaseSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlDatabaseSetup.IsHeaderVisible = True
        Me.ctlDatabaseSetup.IsReconcileVisible = True
        Me.ctlDatabaseSetup.Location = New System.Drawing.Point(0, 0)
        Me.ctlDatabaseSetup.Name = "ctlDatabaseSetup"
        Me.ctlDatabaseSetup.Size = New System.Drawing.Size(510, 495)
        Me.ctlDatabaseSetup.TabIndex = 17
        '
        'ConfigureSampleDatabaseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 535)
        Me.Controls.Add(Me.ctlDatabaseSetup)
        Me.Controls.Add(Me.dataEntryControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigureSampleDatabaseForm"
        Me.Text = "Sample Database Configuration"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dataEntryControl1 As CYVETO.Framework.WindowsUI.DataEntryControl
    Friend WithEvents ctlDatabaseSetup As CYVETO.Framework.Data.SqlServer.WindowsUI.DatabaseSetupControl

End Class
