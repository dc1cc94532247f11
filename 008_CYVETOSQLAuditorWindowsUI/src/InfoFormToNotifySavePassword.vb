''' <summary>
''' Tells the user that the connection was built without its password, which a schema refresh
''' needs, and shows the error the connection test gave.
''' </summary>
Public Class InfoFormToNotifySavePassword
    Inherits CYVETO.Framework.WindowsUI.InfoForm

    Private Const NOTICE As String = "The connection to your database has no saved password, so the schema cannot be read." & _
        "{0}{0}Please go back to 'Choose a Data Source', click 'Select...', enter the password and tick 'Allow saving password'."
    Private m_detailMessage As String = String.Empty

    Public Sub New()
        MyBase.New()
        Me.Title = String.Format("{0} {1}", Application.ProductName, New Version(Application.ProductVersion).ToString(2))
        Me.Message = String.Format(NOTICE, Environment.NewLine)
    End Sub

    Public Property DetailMessage() As String
        Get
            Return m_detailMessage
        End Get
        Set(ByVal value As String)
            m_detailMessage = value
            Me.Message = String.Format(NOTICE, Environment.NewLine) & Environment.NewLine & Environment.NewLine & "Detail: " & value
        End Set
    End Property

End Class
