Imports CYVETO.Framework.WindowsUI.Threading
Imports System.Threading

''' <summary>
''' Background worker handed to a ProgressForm: Run polls the registration web service up to
''' TestConnectionTimes times, raising ProgressChanged for each attempt, and stores the outcome so
''' IsWebserviceConnected can be read after the dialog closes.
''' </summary>
Public Class ConnectingToCYVETOServerProcess : Implements IProgressWorker
    ''' <summary>
    ''' Set by Cancel on the UI side and read by Run between attempts; Reset clears it for another
    ''' run.
    ''' </summary>
    Private m_isCanceled As Boolean
    Private ProgressForm As ProgressForm

    Private m_testConnectionTimes As Integer
    Private m_startPosition As Integer
    Private m_wsAlive As Boolean

    ' Declare the event.
    Public Event ProgressChanged As ProgressChangedEventHandler Implements IProgressWorker.ProgressChanged

    Public Sub New()
        m_isCanceled = False
        m_testConnectionTimes = 3
        ' By default there are three attempts, and the progress bar starts at 20 out of 100.
        m_startPosition = 20
        m_wsAlive = False
    End Sub

    Public Property TestConnectionTimes() As Integer
        Get
            Return m_testConnectionTimes
        End Get
        Set(ByVal value As Integer)
            m_testConnectionTimes = value
        End Set
    End Property

    Public ReadOnly Property IsWebserviceConnected() As Boolean
        Get
            Return m_wsAlive
        End Get
    End Property

    Public Sub Cancel() Implements IProgressWorker.Cancel
        m_isCanceled = True

        ' This relies on ProgressForm having been assigned, which TestConnection does before
        ' showing the dialog.
        CType(ProgressForm.CancelButton, System.Windows.Forms.Button).Enabled = False
        ChangeProgress("Processing is cancelling...", m_startPosition)
    End Sub

    ReadOnly Property Description() As String Implements IProgressWorker.Description
        Get
            Return "Connecting to CYVETO Servers"
        End Get
    End Property

    Public Sub Reset() Implements IProgressWorker.Reset
        ' initialises the CancelRequested property
        ' If you need to set any other properties back to
        ' their initial value, set these here

        m_isCanceled = False
    End Sub

    Public Function Run() As Boolean Implements IProgressWorker.Run
        ' Do any work you need to, this is being executed on a 
        ' seperate thread to your UI

        ' If process IS cancelled return False,
        ' else return True indicating the process completed successfully

        Dim connectingMessage As String = "Testing you can connect to CYVETO Servers..."

        'position of display
        Dim IncreaseValue As Integer = Convert.ToInt32(Math.Round(((100 - m_startPosition) / m_testConnectionTimes), 0))

        m_wsAlive = False
        For i As Integer = 1 To m_testConnectionTimes

            Try
                ' The remaining 80 points are split across the attempts. With 3 attempts,
                ' round(80/3) = 27, giving positions 47, 74 and 101, and ChangeProgress clamps the
                ' last one to 100.
                ChangeProgress(connectingMessage, m_startPosition + (i * IncreaseValue))
                ' A success leaves the loop at once and skips the cancel check, so it is reported
                ' as connected even if Cancel arrived during that attempt.
                If WebServiceHelper.GetRegistrationService.IsWebserviceAlive Then
                    m_wsAlive = True
                    Exit For
                End If
            Catch ex As Exception
                ' A thrown call counts as a failed attempt, and the loop goes on to the next one.
                m_wsAlive = False
            End Try

            ' Cancellation is only seen after an attempt finishes, so a call already in progress
            ' is not interrupted.
            If m_isCanceled Then
                m_wsAlive = False
                Return False
            End If
        Next

        Return m_wsAlive
    End Function

    Private Sub ChangeProgress(ByVal title As String, ByVal position As Integer)
        RaiseEvent ProgressChanged(Me, New ProgressChangedEventArgs(title, IIf(position > 100, 100, position)))
    End Sub

    Public Shared Function TestConnection(ByVal testConnectionTimes As Integer) As Boolean
        Dim worker As ConnectingToCYVETOServerProcess = New ConnectingToCYVETOServerProcess
        worker.TestConnectionTimes = testConnectionTimes
        Dim pwin As ProgressForm = New ProgressForm(worker, True, True)
        pwin.ShowTimeTaken = True
        pwin.CancelEnabled = True
        pwin.ShowInTaskbar = False
        pwin.ConfirmOnCancel = False
        worker.ProgressForm = pwin
        pwin.ShowDialog()
        ' The result is read only after ShowDialog returns.
        Return worker.IsWebserviceConnected
    End Function
End Class
