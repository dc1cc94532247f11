Option Compare Text
Option Strict Off
Option Explicit On 

Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports CYVETO.SQLAuditor.Common

Public Class WorkingDatabaseSettings

  'Private data variables
  Private Shared m_strCnnStringSQLServer As String
  Private Shared m_strServerName As String
  Private Shared m_strDatabaseName As String
  Private Shared m_intCommandTimeout As Integer
  Private Shared m_intConnectionTimeout As Integer
  ''' <summary>
  ''' Only shared members are used, so no instance can be created.
  ''' </summary>
  Private Sub New()
  End Sub

  ''' <summary>
  ''' Runs once before first use; the configured string is stored as is, without the cleanup done by
  ''' the CnnString setter.
  ''' </summary>
  Shared Sub New()
    m_intCommandTimeout = Configuration.CommandTimeout
    m_intConnectionTimeout = Configuration.ConnectionTimeout
    m_strCnnStringSQLServer = Configuration.CurrentConnectionString
    m_strServerName = String.Empty
    m_strDatabaseName = String.Empty
  End Sub

    ''' <summary>
    ''' Gets or sets the connection string.
    ''' When setting a string, we clean it up to ensure no duplication of properties.
    ''' </summary>
    ''' <value>The CNN string.</value>
  Public Shared Property CnnString() As String
        Get
            Return m_strCnnStringSQLServer
        End Get
        Set(ByVal Value As String)
            Dim cnn As String = Value

            'clean it up, so that it parses nicely
            While cnn.IndexOf("  ") > 0
                cnn = cnn.Replace("  ", " ")
            End While
            ' Spaces around "=" are removed only after runs of spaces are collapsed, so "Server  =
            ' x" ends as "Server=x".
            While cnn.IndexOf(" =") > 0
                cnn = cnn.Replace(" =", "=")
            End While
            While cnn.IndexOf("= ") > 0
                cnn = cnn.Replace("= ", "=")
            End While

            'remove the provider property (SQLOLEDB)
            'since conn.Provider to be of any use requires
            '- conn.Open
            '- actually connect to a DB
            Dim c As New ConnectionString(cnn)
            c.PropertyRemove("provider")
            ' Trim strips spaces and semicolons at both ends, so "a=1;b=2;" is stored as
            ' "a=1;b=2".
            m_strCnnStringSQLServer = c.ConnectionString.Trim(" "c).Trim(";"c)

            'Reset the server and database name
            m_strServerName = String.Empty
            m_strDatabaseName = String.Empty
        End Set
    End Property

    ''' <summary>
    ''' The CommandTimeout for the working database
    ''' </summary>
    ''' <value>The command timeout.</value>
    Public Shared Property CommandTimeout() As Integer
        Get
            Return m_intCommandTimeout
        End Get
        Set(ByVal Value As Integer)
            m_intCommandTimeout = Value
        End Set
    End Property

    ''' <summary>
    ''' The connection timeout for the working database
    ''' </summary>
    ''' <value>The connection timeout.</value>
    Public Shared Property ConnectionTimeout() As Integer
        Get
            Return m_intConnectionTimeout
        End Get
        Set(ByVal Value As Integer)
            m_intConnectionTimeout = Value
        End Set
    End Property

    ''' <summary>
    ''' Database name for working database
    ''' </summary>
    ''' <value>The name of the database.</value>
    Public Shared ReadOnly Property DatabaseName() As String
        Get

            'Always get the database name
            Dim strDatabaseName As String = SqlHelper.GetValueFromConnectionString( _
             m_strCnnStringSQLServer, "Initial Catalog")

            'Tidy them up
            strDatabaseName = strDatabaseName.Replace("'", "''")

            'Set the value
            Return strDatabaseName

        End Get
    End Property

    ''' <summary>
    ''' The working database server name
    ''' </summary>
    ''' <value>The name of the server.</value>
    Public Shared ReadOnly Property ServerName() As String
        Get
            ' Empty means not yet read, so only the first read opens a connection; a failed query
            ' throws to the caller and leaves it empty.
            If m_strServerName = String.Empty Then
                m_strServerName = GetLocalServerName(m_strCnnStringSQLServer)
            End If

            Return m_strServerName
        End Get
    End Property

#Region "PRIVATE FUNCTIONS"
  Private Shared Function GetLocalServerName(ByVal pstrCnnStringSQLServer As String) As String
        Dim cnn As New SqlConnection(pstrCnnStringSQLServer)
        Dim cmd As SqlCommand
        Dim oID As Object
        Dim strId As String
        cmd = New SqlCommand("SELECT @@SERVERNAME", cnn)
        Try
            cnn.Open()
            oID = cmd.ExecuteScalar()
            strId = oID.ToString()
            Return strId
        Finally
            ' Closes the connection whether or not the query succeeded.
            cnn.Close()
        End Try
    End Function
#End Region

End Class
