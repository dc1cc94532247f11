' Entry point of the application. Main sets up visual styles, a named mutex, exception handlers
' and the Access connection string. Startup continues only if CheckRegister accepts the
' registration state and CheckDBFiles finds every data file; only then does it log usage, create
' the pages and forms, select the welcome page and run the main form. The module fields hold the
' single page and form instances that other code reaches through Startup, such as
' ContentWizardPage falling back to Startup.TaskForm. GetTestTable builds and caches a ten-row
' sample table, and GetGridStyle styles a grid for it.
Option Strict On
Option Explicit On 

Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.RAD.Common
Imports CYVETO.Framework.Registration

Imports System.Windows.Forms

Module Startup

    ''' <summary>
    ''' These shared page and form instances stay Nothing until CreatePages runs from Main.
    ''' </summary>
    Public Page01Welcome As WelcomePage
    Public Page02DataSource As Page02DataSource
    Public Page03ProcessSchema As Page03ProcessSchema
    Public Page04JobSelection As Page04JobSelection
    Friend Page05a1DatabaseOptimization As Page05a1DatabaseOptimization
    Friend Page05a2RulesResult As Page05a2RulesResult
    Friend Page05b1Relationships As Page05b1Relationships
    Friend Page05c1PrimaryKey As Page05c1PrimaryKey
    Friend Page05c2PrimaryKeyColumn As Page05c2PrimaryKeyColumn
    Friend Page05c3PrimaryKeyScript As Page05c3PrimaryKeyScript
    Friend Page05d1ClusteredIndex As Page05d1ClusteredIndex
    Friend Page05d2ClusteredIndexColumn As Page05d2ClusteredIndexColumn
    Friend Page05d3ClusteredIndexScript As Page05d3ClusteredIndexScript
    Friend Page05e1Timestamp As Page05e1Timestamp
    Friend Page05g1LastModified As Page05g1LastModified
    Friend Page05f1ForeignKeyIntro As Page05f1ForeignKeyIntro
    Friend Page05f2ForeignKeyColumn As Page05f2ForeignKeyColumn
    Friend Page05f3ForeignKeyScript As Page05f3ForeignKeyScript
    Friend PageQueryAnalyzer As PageQueryAnalyzer
    Friend PageQueryFinishing As PageQueryFinishing
    Friend StartupForm As NewMainForm
    Friend TaskForm As TaskForm
    Friend TaskForm2 As TaskForm

    ''' <summary>
    ''' Written by CheckRegister; it keeps the most recent registration status.
    ''' </summary>
    Private regStatus As RegistrationStatus

    ''' <summary>
    ''' Built lazily by GetTestTable. GetGridStyle reads its columns, so GetTestTable must run
    ''' first.
    ''' </summary>
    Private table As DataTable

    <STAThread()> _
    Public Sub Main()

        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Dim blnNew As Boolean
        ' The constructor asks for initial ownership of the machine-wide mutex named "SQLAuditor".
        ' blnNew reports whether this call created the mutex.
        Dim instanceMutex As New System.Threading.Mutex(True, "SQLAuditor", blnNew)

        ' Set the exception managmenet block
        Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager.ApplicationName = Application.ProductName
        Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager.ApplicationVersion = Application.ProductVersion
        Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager.ApplicationDownloadID = "SA"

        ' Covers exceptions on any thread that nothing else catches. UI-thread exceptions go to
        ' the handler attached below.
        AddHandler System.AppDomain.CurrentDomain.UnhandledException, AddressOf CurrentDomain_UnhandledException

        ' UI Exceptions
        AddHandler System.Windows.Forms.Application.ThreadException, AddressOf Microsoft.ApplicationBlocks.ExceptionManagement.ExceptionManager.ThreadExceptionHandler

        ' Set Access Database Connection for RAD Common
        CommonFactory.ConnectionString = Configuration.CnnStrAccessAuditorData

        Configuration.HasRefreshSchemaForSampleDatabase = False

        Dim startTime As DateTime

        ' startTime is taken only after registration passes, so the logged load time excludes the
        ' registration check.
        If CheckRegister() Then
            startTime = DateTime.Now

            If CheckDBFiles() Then
                CYVETO.SQLAuditor.Business.UsageLogManager.SendUsageLogging()

                CreatePages()

                ' StartupForm and Page01Welcome both come from CreatePages, so that call must come
                ' before this line.
                StartupForm.WizardHost.ActivePage = Page01Welcome

                'Load the main form and set the time taken to load the form
                ' This is for developer log only
                StartupForm.SetTimeTakenCaption(DateTime.Now.Subtract(startTime))

                ' Play the opening sound
                CYVETOSound.playSound(CYVETOGeneral.SoundType.ApplicationOpen)

                ' Blocks until the main form closes.
                Application.Run(StartupForm)

                ' Keeps the mutex reachable until Application.Run returns. Without this, the
                ' garbage collector could reclaim it while the application is still running.
                GC.KeepAlive(instanceMutex)

            End If

        End If

    End Sub

    ''' <summary>
    ''' ExceptionObject is not always an Exception. For any other object, Nothing is passed, and the
    ''' message then carries no detail.
    ''' </summary>
    Private Sub CurrentDomain_UnhandledException(ByVal source As Object, ByVal e As System.UnhandledExceptionEventArgs)

        If TypeOf e.ExceptionObject Is Exception Then
            HandleException(CType(e.ExceptionObject, Exception))
        Else
            HandleException(Nothing)
        End If

        ' Exit when user does not confirm to continue.
        CYVETOGeneral.ApplicationExitConfirm()

    End Sub

    ''' <summary>
    ''' Reports the exception, then lets ApplicationExitConfirm decide whether the application
    ''' exits.
    ''' </summary>
    Private Sub Application_ThreadException(ByVal source As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)

        HandleException(e.Exception)

        ' Exit when user does not confirm to continue.
        CYVETOGeneral.ApplicationExitConfirm()

    End Sub

    Private Sub HandleException(ByVal ex As Exception)

        Dim message As String = String.Empty

        ' Walks the InnerException chain from outermost to innermost and separates each level's
        ' text with a blank line.
        While ex IsNot Nothing
            message &= ex.ToString() & System.Environment.NewLine & System.Environment.NewLine
            ex = ex.InnerException
        End While

        SqlAuditorMessageBox.Show(String.Format("There are some problems running application, please check the following error messages: {0}", message))

    End Sub

    ''' <summary>
    ''' Assigns a new instance of each page and form to the module fields. Main uses StartupForm and
    ''' Page01Welcome right after this call.
    ''' </summary>
    Private Sub CreatePages()
        Page05a2RulesResult = New Page05a2RulesResult
        TaskForm = New TaskForm

        StartupForm = New NewMainForm

        Page01Welcome = New WelcomePage

        Page02DataSource = New Page02DataSource
        Page03ProcessSchema = New Page03ProcessSchema
        Page04JobSelection = New Page04JobSelection
        Page05a1DatabaseOptimization = New Page05a1DatabaseOptimization
        Page05b1Relationships = New Page05b1Relationships
        Page05c1PrimaryKey = New Page05c1PrimaryKey
        Page05c2PrimaryKeyColumn = New Page05c2PrimaryKeyColumn
        Page05c3PrimaryKeyScript = New Page05c3PrimaryKeyScript
        Page05d1ClusteredIndex = New Page05d1ClusteredIndex
        Page05d2ClusteredIndexColumn = New Page05d2ClusteredIndexColumn
        Page05d3ClusteredIndexScript = New Page05d3ClusteredIndexScript
        Page05e1Timestamp = New Page05e1Timestamp
        Page05g1LastModified = New Page05g1LastModified
        Page05f1ForeignKeyIntro = New Page05f1ForeignKeyIntro
        Page05f2ForeignKeyColumn = New Page05f2ForeignKeyColumn
        Page05f3ForeignKeyScript = New Page05f3ForeignKeyScript
        PageQueryAnalyzer = New PageQueryAnalyzer
        PageQueryFinishing = New PageQueryFinishing
    End Sub


    ''' <summary>
    ''' Sets Configuration.IsRegistered before deciding. Registered and NotRegistered both return
    ''' True, so unregistered copies still start. An expired key or a corrupted registration
    ''' database returns False, and Main then ends without showing the main form. Any other status
    ''' throws.
    ''' </summary>
    Public Function CheckRegister() As Boolean

        regStatus = CYVETO.SQLAuditor.Common.Registration.CheckRegistration()

        Configuration.IsRegistered = (regStatus = CYVETO.Framework.Registration.RegistrationStatus.Registered)

        Select Case regStatus
            Case CYVETO.Framework.Registration.RegistrationStatus.Registered, CYVETO.Framework.Registration.RegistrationStatus.NotRegistered
                Return True
            Case CYVETO.Framework.Registration.RegistrationStatus.RegistrationKeyExpired, CYVETO.Framework.Registration.RegistrationStatus.RegistrationDBIsCorrupted
                Return False
            Case Else
                Throw CYVETO.SQLAuditor.Common.Registration.NewInvalidRegistrationStateException(regStatus)
        End Select

    End Function

    Private Function CheckDBFiles() As Boolean
        ' Attempt to handle running from source directory by trimming the\bin\debug folder if necessary
        Dim applicationDirectory As String = System.Windows.Forms.Application.StartupPath
        ' Example: a start path of C:\src\app\bin\Debug becomes C:\src\app. Only the first "\bin"
        ' counts, and only when it is not at position 0.
        Dim trimPos As Integer = applicationDirectory.IndexOf("\bin")

        If trimPos > 0 Then
            applicationDirectory = applicationDirectory.Substring(0, trimPos)
        End If

        ' Loop through data files to check that they all exist and make Read-only files writable
        Dim index As Integer

        For index = 0 To Configuration.ApplicationAccessFileNames.Length - 1
            'Check Access DB file

            Dim dataFilePath As String = applicationDirectory.TrimEnd("\"c) & "\" & Configuration.ApplicationAccessFileNames(index)

            ' The first missing file shows a stop message and returns False. Files checked before
            ' it have already been made writable.
            If Not System.IO.File.Exists(dataFilePath) Then
                Dim strMessage As String = "File '" & Configuration.ApplicationAccessFileNames(index) & "' was not found in Application Path : " & applicationDirectory & "." & _
                    System.Environment.NewLine & System.Environment.NewLine
                strMessage &= "The application will now close.  Please re-install."
                CYVETO.SQLAuditor.Business.SqlAuditorMessageBox.ShowStop(strMessage)

                Return False

            End If

            ' Change file to be writeable
            MakeFileWritable(dataFilePath)
        Next

        Return True

    End Function

    Private Sub MakeFileWritable(ByVal strFilePath As String)

        Dim fileAttributes As IO.FileAttributes

        ' Remove read only
        fileAttributes = System.IO.File.GetAttributes(strFilePath)
        ' Only read-only files are changed. Setting Normal also clears every other attribute, such
        ' as Hidden or Archive.
        If (fileAttributes And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly Then
            System.IO.File.SetAttributes(strFilePath, System.IO.FileAttributes.Normal)
        End If

    End Sub

    Public Function GetTestTable() As DataTable

        Dim i, c As Integer

        'If they dont have a table create one
        If table Is Nothing Then
            ' Built once; later calls return the same instance, including any edits made to it
            ' since.
            table = New DataTable

            'Add columns to the table
            table.Columns.Add("TestColumn1")
            table.Columns.Add("TestColumns2")
            table.Columns.Add("TestColumns3")

            'Add rows of data
            For i = 1 To 10
                Dim dRow As DataRow = table.NewRow

                ' Values run from "TestColumn1-1" to "TestColumns3-10" and follow each column's
                ' actual name.
                dRow(0) = String.Format("{0}-{1}", table.Columns(0).ColumnName, i)
                dRow(1) = String.Format("{0}-{1}", table.Columns(1).ColumnName, i)
                dRow(2) = String.Format("{0}-{1}", table.Columns(2).ColumnName, i)

                table.Rows.Add(dRow)
            Next
        End If

        Return table

    End Function

    ''' <summary>
    ''' Needs the table from GetTestTable; if table is Nothing, reading its columns throws
    ''' NullReferenceException.
    ''' </summary>
    Public Function GetGridStyle(ByVal w As Integer) As DataGridTableStyle

        Dim GTS As New DataGridTableStyle
        Dim i As Integer

        For i = 0 To 2
            Dim AC As New DataGridTextBoxColumn
            AC.NullText = ""
            ' MappingName must match the DataTable column name for the style to bind to that
            ' column.
            AC.MappingName = table.Columns(i).ColumnName
            AC.HeaderText = table.Columns(i).ColumnName
            ' Subtracts the 8-pixel row header width and a further 28 pixels, then splits the rest
            ' over three columns. Example: w=300 gives 264/3=88, and w=301 gives 88.33, which CInt
            ' rounds to 88.
            AC.Width = CInt((w - 8 - 28) / 3)
            GTS.GridColumnStyles.Add(AC)
        Next
        GTS.ColumnHeadersVisible = True
        ' Builds a bold copy of the style's current header font.
        GTS.HeaderFont = New Font(GTS.HeaderFont, FontStyle.Bold)
        GTS.RowHeadersVisible = True
        GTS.RowHeaderWidth = 8
        GTS.PreferredRowHeight = 16
        GTS.AlternatingBackColor = Color.FromKnownColor(KnownColor.Info)
        GTS.BackColor = Color.FromKnownColor(KnownColor.Window)

        Return GTS
    End Function

End Module
