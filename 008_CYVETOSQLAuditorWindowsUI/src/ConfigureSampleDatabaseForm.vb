' Prepares a database setup control to deploy the sample database, and then stores the connection
' string it produces. On load, the control receives the stored sample connection string, script
' folders under the application startup path and the fixed sample database name. OK is enabled
' when a connection string is already present, or when the control later raises
' ConnectionStringSet. OK copies the control's connection string back into the shared
' Configuration, and Cancel closes the form.
Option Compare Text

Imports CYVETO.SQLAuditor.Common

Public Class ConfigureSampleDatabaseForm

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Init()
    End Sub


    ''' <summary>
    ''' Runs after InitializeComponent because it touches designer-created controls.
    ''' DeploySampleDatabase_Init goes first so that the empty-string check below sees the stored
    ''' sample connection string.
    ''' </summary>
    Private Sub Init()
        DeploySampleDatabase_Init()

        AddHandler dataEntryControl1.CancelClicked, AddressOf CancelClick
        AddHandler dataEntryControl1.OKClicked, AddressOf OkClick

        If ctlDatabaseSetup.Configuration.ConnectionBuilder.ConnectionString = "" Then
            dataEntryControl1.OKButtonEnabled = False
        Else
            dataEntryControl1.OKButtonEnabled = True
        End If

    End Sub


    Private Sub DeploySampleDatabase_Init()

        ctlDatabaseSetup.Configuration.ConnectionBuilder.ConnectionString = Configuration.SampleDatabaseConnectionString
        ctlDatabaseSetup.Configuration.ProductName = Application.ProductName
        ctlDatabaseSetup.Configuration.CreateScriptsPath = System.IO.Path.Combine(Application.StartupPath, "DatabaseSQLScripts")
        ' Create and upgrade scripts share one folder, and sample scripts sit in its Samples
        ' subfolder.
        ctlDatabaseSetup.Configuration.UpgradeScriptsPath = ctlDatabaseSetup.Configuration.CreateScriptsPath
        ctlDatabaseSetup.Configuration.SampleScriptsPath = System.IO.Path.Combine(ctlDatabaseSetup.Configuration.CreateScriptsPath, "Samples")

        ctlDatabaseSetup.Configuration.NewDatabaseName = Configuration.SAMPLES_DB_NAME
        ctlDatabaseSetup.Configuration.IsDatabaseNameEnforced = True
        ctlDatabaseSetup.Configuration.ShouldCreateSamples = True
        ctlDatabaseSetup.Configuration.IsNew = True
        ctlDatabaseSetup.Configuration.IsSampleDatabaseNameEnforced = True
        ctlDatabaseSetup.Configuration.DatabaseNamePlaceholder = "[DatabaseName]"
    End Sub


    Private Sub CancelClick(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OkClick(ByVal sender As Object, ByVal e As EventArgs)
        Configuration.SampleDatabaseConnectionString = ctlDatabaseSetup.Configuration.ConnectionBuilder.ConnectionString

        ' The wizard's text box is updated only while the data-source page is active; otherwise
        ' only the shared Configuration value changes.
        If Startup.StartupForm.WizardHost.ActivePage Is Startup.Page02DataSource Then
            Startup.Page02DataSource.txtSampleCnnString.Text = Configuration.SampleDatabaseConnectionString
        End If
    End Sub

    Private Sub DataBaseConfigured(ByVal sender As Object, ByVal e As EventArgs)
        dataEntryControl1.OKButtonEnabled = True
    End Sub

    ''' <summary>
    ''' The ConnectionStringSet handler is attached when the control loads, so OK becomes enabled
    ''' once the control reports a connection string, even if it started empty.
    ''' </summary>
    Private Sub ctlDatabaseSetup_Load(ByVal sender As Object, ByVal e As EventArgs) Handles ctlDatabaseSetup.Load
        AddHandler ctlDatabaseSetup.ConnectionStringSet, AddressOf DataBaseConfigured
    End Sub

End Class
