''' <summary>
''' What a rule's report run found: the number of problem rows and a one-line summary.
''' </summary>
Public Class ReportGenerateResult

    ''' <summary>
    ''' The count stays 0 when the parameterless constructor is used.
    ''' </summary>
    Private m_recordsAffected As Integer
    ''' <summary>
    ''' Summary starts empty rather than Nothing, but the three-argument constructor and the setter
    ''' both accept Nothing.
    ''' </summary>
    Private m_summary As String = String.Empty

    Public Sub New()
    End Sub

    Public Sub New(ByVal recordsAffected As Integer)
        m_recordsAffected = recordsAffected
    End Sub

    Public Sub New(ByVal recordsAffected As Integer, ByVal summary As String)
        m_recordsAffected = recordsAffected
        m_summary = summary
    End Sub

    Public Property RecordsAffected() As Integer
        Get
            Return m_recordsAffected
        End Get
        Set(ByVal Value As Integer)
            m_recordsAffected = Value
        End Set
    End Property

    Public Property Summary() As String
        Get
            Return m_summary
        End Get
        Set(ByVal Value As String)
            m_summary = Value
        End Set
    End Property

End Class
