' Tests whether a SQL Server connection string can be opened, either directly or under a progress
' dialog that uses the worker through IProgressWorker. VerifyConnection builds a worker and may
' blank the provider and turn off pooling. It then either calls Run itself or hands the worker to
' a ProgressForm, and afterwards reads IsValidConnection and ConnectErrorMessage. Run and Cancel
' share m_isValid, m_errorMessage and m_isCanceled. If Cancel arrives while Open is in progress, a
' successful open still reports invalid and keeps the cancel message. The caller gets an empty
' string on success, or a readable error message.
Option Compare Text

Imports CYVETO.Framework.Data
Imports CYVETO.Framework.WindowsUI.Threading
Imports CYVETO.SQLAuditor.Common


Public Class VerifyConnectionProcess
    Implements IProgressWorker
    Private m_isCanceled As Boolean = False
    ''' <summary>
    ''' This is the progress position reported when cancelling. ChangeProgress caps any position
    ''' above 100 at 100.
    ''' </summary>
    Private m_startPosition As Integer = 20
    Private m_isValid As Boolean = False
    Private m_errorMessage As String = String.Empty
    Private m_connectionString As String = String.Empty


    ''' <summary>
    ''' Only VerifyConnection sets this, and only when a dialog is shown; Cancel uses it to disable
    ''' the dialog's Cancel button.
    ''' </summary>
    Private ProgressForm As ProgressForm

    ''' <summary>
    ''' When True, Run blanks Provider, which SqlConnection does not accept as a keyword. It also
    ''' disables pooling, so a new physical connection is tested.
    ''' </summary>
    Friend AdjustConnectionString As Boolean = True

    Public Sub New(ByVal connectionString As String)
        Me.m_connectionString = connectionString
    End Sub

    Public ReadOnly Property IsValidConnection() As Boolean
        Get
            Return Me.m_isValid
        End Get
    End Property
    Public ReadOnly Property ConnectErrorMessage() As String
        Get
            Return Me.m_errorMessage
        End Get
    End Property

#Region " IProgressWorker Members "
    Public Sub Cancel() Implements IProgressWorker.Cancel
        Me.m_isCanceled = True
        If Not Me.ProgressForm Is Nothing Then
            CType(Me.ProgressForm.CancelButton, Button).Enabled = False
            Me.ChangeProgress("Processing is cancelling...", m_startPosition)
        End If
        ' Run clears m_errorMessage only on entry, so this message survives a cancel that happens
        ' during Open.
        Me.m_errorMessage = "You canceled validating connection string."
        Me.m_isValid = False
    End Sub

    Public ReadOnly Property Description() As String Implements IProgressWorker.Description
        Get
            Return "Connecting to database"
        End Get
    End Property

    Public Event ProgressChanged As ProgressChangedEventHandler Implements IProgressWorker.ProgressChanged

    Public Sub Reset() Implements IProgressWorker.Reset
        Me.m_isCanceled = False
    End Sub

    ''' <summary>
    ''' The return value matches IsValidConnection. Exceptions other than ArgumentException and
    ''' SqlException are not caught here and reach the caller.
    ''' </summary>
    Public Function Run() As Boolean Implements IProgressWorker.Run
        m_errorMessage = String.Empty

        Dim cnnBuilder As New ConnectionStringBuilder(Me.m_connectionString)
        If Me.AdjustConnectionString Then
            cnnBuilder.Provider = String.Empty
            cnnBuilder.Pooling = False
        End If

        Dim dataSourceValue As String = cnnBuilder.DataSource
        Dim dbValue As String = cnnBuilder.DatabaseName

        Dim message As String = String.Format("Connecting to {0} on {1}...", dbValue, dataSourceValue)
        ' A fixed position of 60 is reported before Open, which can block until the server answers
        ' or the connection times out.
        RaiseEvent ProgressChanged(Me, New ProgressChangedEventArgs(String.Format("{0}", message), 60))

        Dim cnn As New Data.SqlClient.SqlConnection
        Try
            cnn.ConnectionString = cnnBuilder.ConnectionString
            cnn.Open()
            Me.m_isValid = Not Me.m_isCanceled
        Catch argEx As ArgumentException
            Me.m_errorMessage = "Connection String parsing has failed:" + Environment.NewLine + argEx.Message + Environment.NewLine + "Please check your connection string and try again."

        Catch sqlEx As Data.SqlClient.SqlException
            ' Number 17 gets a message about the server being unreachable, and 4060 a message
            ' about the database. For 4060, the text points to creating the sample database when
            ' the target is the sample name.
            Select Case sqlEx.Number
                Case 17
                    Me.m_errorMessage = ("Could not connect to SQL Server '" + dataSourceValue + "'") + Environment.NewLine + "Please, check:" + Environment.NewLine + "(1) the service is running;" + Environment.NewLine + "(2) you have access rights;"

                Case 4060
                    If dbValue = Configuration.SAMPLES_DB_NAME Then
                        Me.m_errorMessage = ("Could not connect to database '" + dbValue + "'.") + Environment.NewLine + "Please click ""Configure"" then create the sample database."

                    Else
                        Me.m_errorMessage = ("Could not connect to database '" + dbValue + "'.") + Environment.NewLine + "Please check your connection string and try again."

                    End If

                Case Else
                    Me.m_errorMessage = ("Could not connect to database '" + dbValue + "' on SQL Server '" + dataSourceValue + "':") + Environment.NewLine + sqlEx.Message

            End Select

            Me.m_isValid = False

        Finally
            ' Close is called only when Open succeeded, so a failed Open leaves nothing to close.
            If cnn.State = ConnectionState.Open Then cnn.Close()

        End Try

        Return m_isValid
    End Function

    Private Sub ChangeProgress(ByVal title As String, ByVal position As Integer)
        ' IIf evaluates both branches and returns Object, so CType is needed; for example, a
        ' position of 120 is reported as 100.
        RaiseEvent ProgressChanged(Me, New ProgressChangedEventArgs(title, CType(IIf(position > 100, 100, position), Integer)))
    End Sub

#End Region


    Public Shared Function VerifyConnection(ByVal cnnString As String) As String
        ' The short form runs without a dialog and always adjusts the connection string.
        Return VerifyConnection(cnnString, False, True)
    End Function

    Public Shared Function VerifyConnection( _
        ByVal cnnString As String, _
        ByVal showProgress As Boolean, _
        Optional ByVal adjustConnectionString As Boolean = True) As String

        ' Both Nothing and empty are rejected. VB treats Nothing = "" as True, so the
        ' non-short-circuiting Or does not throw.
        If cnnString Is Nothing Or cnnString = "" Then
            Return "Connection String is not specified."

        End If

        Dim verify As New VerifyConnectionProcess(cnnString)
        verify.AdjustConnectionString = adjustConnectionString

        If showProgress Then
            Dim progressDialog As New ProgressForm(verify, True, True)
            progressDialog.ShowTimeTaken = True
            progressDialog.CancelEnabled = True
            progressDialog.ShowInTaskbar = False
            progressDialog.ConfirmOnCancel = False
            verify.ProgressForm = progressDialog
            ' On this path the method never calls Run itself; the results read below reflect what
            ' happened to the worker while the modal dialog was open.
            progressDialog.ShowDialog()
        Else
            verify.Run()
        End If

        If verify.IsValidConnection() Then
            Return String.Empty
        Else
            Return verify.ConnectErrorMessage
        End If
    End Function
End Class
