' Represents one SQL Server instance as read from the schema source: its scalar properties come
' from the first row of the schemaServer table. It also owns the lists of databases, relations,
' defaults and rules, all built from the same connection string. Every property except
' ProductVersion calls CheckSchemaLoaded before returning its field, and LoadSchema is what fills
' those fields and creates the child lists. ProductVersion instead queries a server through
' WorkingDatabaseSettings.CnnString and caches the answer. ResetSchema resets the base state and
' then calls ResetSchema on the database list and on its Current item.
Option Compare Text

#Region " SQL Constants "

Option Strict On
Option Explicit On 

#End Region

Imports System.Data.OleDb
Imports System.Data.SqlClient

Namespace Schema

    Public Class SQLSchemaServer : Inherits SQLSchemaObjectBase

#Region " Class Constants "

        Public Const SERVERVERSIONALL As String = "All"

#End Region

#Region " Class Member Declarations "

        ''' <summary>
        ''' These lists are created anew by each LoadSchema run, so a reload replaces them rather
        ''' than refreshing them in place. They are Nothing until LoadSchema has run.
        ''' </summary>
        Protected mDatabaseList As SQLSchemaDatabaseList
        Protected mRelationList As SQLSchemaRelationList
        Protected mDefaultList As SQLSchemaDefaultList
        Protected mRuleList As SQLSchemaRuleList

        Protected mstrServerName As String = String.Empty
        Protected mstrCollation As String = String.Empty
        Protected mstrEdition As String = String.Empty
        Protected mintEngineEdition As Integer
        Protected mstrInstanceName As String = String.Empty
        Protected mbolIsClustered As Boolean
        Protected mbolIsFullTextInstalled As Boolean
        Protected mbolIsIntegratedSecurityOnly As Boolean
        Protected mbolIsSingleUser As Boolean
        Protected mbolIsSyncWithBackup As Boolean
        Protected mstrLicenseType As String = String.Empty
        Protected mstrMachineName As String = String.Empty
        Protected mintNumLicenses As Integer
        Protected mintProcessID As Integer
        Protected mstrProductLevel As String = String.Empty '[Service Pack]
        ''' <summary>
        ''' This stays Nothing until ProductVersion is first read successfully; LoadSchema never
        ''' fills it.
        ''' </summary>
        Protected mverProductVersion As Version

#End Region

#Region "Class Methods"

        ''' <summary>
        ''' Create a new instance of this object
        ''' </summary>
        ''' <param name="pstrSchemaSourceConnectionString">
        ''' Connection string of the SQL Server which contains the source schema information
        ''' </param>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)
            MyBase.New()
            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            ' Used as the table name in LoadSchema's SELECT.
            mstrSchemaSourceSQL = "schemaServer"
        End Sub

#End Region

#Region " Class Properties "

        Public ReadOnly Property Databases() As SQLSchemaDatabaseList
            Get
                CheckSchemaLoaded()
                Return Me.mDatabaseList
            End Get
        End Property

        Public ReadOnly Property Relations() As SQLSchemaRelationList
            Get
                CheckSchemaLoaded()
                Return Me.mRelationList
            End Get
        End Property

        Public ReadOnly Property Rules() As SQLSchemaRuleList
            Get
                CheckSchemaLoaded()
                Return Me.mRuleList
            End Get
        End Property

        Public ReadOnly Property Defaults() As SQLSchemaDefaultList
            Get
                CheckSchemaLoaded()
                Return Me.mDefaultList
            End Get
        End Property


        Public ReadOnly Property ServerName() As String
            Get
                CheckSchemaLoaded()
                Return mstrServerName
            End Get
        End Property

        Public ReadOnly Property Collation() As String
            Get
                CheckSchemaLoaded()
                Return mstrCollation
            End Get
        End Property

        Public ReadOnly Property Edition() As String
            Get
                CheckSchemaLoaded()
                Return mstrEdition
            End Get
        End Property

        Public ReadOnly Property EngineEdition() As Integer
            Get
                CheckSchemaLoaded()
                Return mintEngineEdition
            End Get
        End Property

        Public ReadOnly Property MachineName() As String
            Get
                CheckSchemaLoaded()
                Return mstrMachineName
            End Get
        End Property

        Public ReadOnly Property InstanceName() As String
            Get
                CheckSchemaLoaded()
                Return mstrInstanceName
            End Get
        End Property

        Public ReadOnly Property IsClustered() As Boolean
            Get
                CheckSchemaLoaded()
                Return mbolIsClustered
            End Get
        End Property

        Public ReadOnly Property IsFullTextInstalled() As Boolean
            Get
                CheckSchemaLoaded()
                Return mbolIsFullTextInstalled
            End Get
        End Property

        Public ReadOnly Property IsIntegratedSecurityOnly() As Boolean
            Get
                CheckSchemaLoaded()
                Return mbolIsIntegratedSecurityOnly
            End Get
        End Property

        Public ReadOnly Property IsSingleUser() As Boolean
            Get
                CheckSchemaLoaded()
                Return mbolIsSingleUser
            End Get
        End Property

        Public ReadOnly Property IsSyncWithBackup() As Boolean
            Get
                CheckSchemaLoaded()
                Return mbolIsSyncWithBackup
            End Get
        End Property

        Public ReadOnly Property LicenseType() As String
            Get
                CheckSchemaLoaded()
                Return mstrLicenseType
            End Get
        End Property

        Public ReadOnly Property NumLicenses() As Integer
            Get
                CheckSchemaLoaded()
                Return mintNumLicenses
            End Get
        End Property

        Public ReadOnly Property ProcessID() As Integer
            Get
                CheckSchemaLoaded()
                Return mintProcessID
            End Get
        End Property

        Public ReadOnly Property ProductLevel() As String
            Get
                CheckSchemaLoaded()
                Return mstrProductLevel
            End Get
        End Property

        Public ReadOnly Property ProductVersion() As Version
            Get
                'Lazy loading to issue the LOCK only
                'if the version is really needed.
                If mverProductVersion IsNot Nothing Then Return mverProductVersion

                ' This uses WorkingDatabaseSettings.CnnString, not the schema source connection
                ' string, so the version comes from the server that setting names rather than from
                ' the schema source tables.
                Dim objConnection As New SqlConnection(WorkingDatabaseSettings.CnnString)
                ' xp_msver returns one row per server attribute. The loop reads the attribute name
                ' from column 1 and its text value from column 3.
                Dim objCommand As New SqlCommand("master..xp_msver", objConnection)
                objCommand.CommandType = CommandType.StoredProcedure

                Dim objReader As SqlDataReader = Nothing

                Try
                    objConnection.Open()
                    objReader = objCommand.ExecuteReader

                    While objReader.Read
                        ' Option Compare Text makes this name test ignore case. For example, the
                        ' text "9.00.1399.06" parses to major 9, minor 0, build 1399, revision 6.
                        ' Text that Version cannot parse throws FormatException and leaves the
                        ' cache empty.
                        If objReader.GetString(1) = "ProductVersion" Then
                            mverProductVersion = New Version(objReader.GetString(3))
                            Exit While
                        End If
                    End While

                    ' If no row matched, Nothing is returned and nothing is cached, so the next
                    ' read queries the server again.
                    Return mverProductVersion


                Finally
                    ' The reader is closed before the connection, and each is closed only if it
                    ' was opened, so a failure in Open or ExecuteReader still releases whatever
                    ' was acquired.
                    If objReader IsNot Nothing AndAlso _
                        Not objReader.IsClosed Then _
                            objReader.Close()
                    If objConnection.State = ConnectionState.Open Then _
                        objConnection.Close()
                End Try
            End Get
        End Property

#End Region

#Region "Class Functions"

        ''' <summary>
        ''' This reads at most one server row. If the table is empty, the name, collation and
        ''' instance stay String.Empty, the license count stays 0, and the database list is still
        ''' built with an empty server name.
        ''' </summary>
        Protected Overrides Function LoadSchema() As Boolean
            ' Load the server properties schema table
            Dim objReader As OleDbDataReader = GetSchemaDataReader("SELECT * FROM [" & mstrSchemaSourceSQL & "]")
            If objReader.Read Then
                mstrServerName = Convert.ToString(objReader.Item("ServerName"))
                mstrCollation = Convert.ToString(objReader.Item("Collation"))
                mstrInstanceName = Convert.ToString(objReader.Item("InstanceName"))
                ' NumLicenses is checked for DBNull because Convert.ToInt32 throws on it, whereas
                ' NULL string columns already become empty strings through Convert.ToString.
                If objReader.Item("NumLicenses") Is DBNull.Value Then
                    mintNumLicenses = 0
                Else
                    mintNumLicenses = Convert.ToInt32(objReader.Item("NumLicenses"))
                End If
            End If
            ' The row has to be read before the lists below are built, because the database list
            ' is given mstrServerName.
            objReader.Close()

            ' Load all the schema information for the server
            mDatabaseList = New SQLSchemaDatabaseList(mstrSchemaSourceConnectionString, mstrServerName)
            ' AllRelations requests every relation on the server, unlike the per-table parent and
            ' child lists built by SQLSchemaTable.
            mRelationList = New SQLSchemaRelationList(mstrSchemaSourceConnectionString, SQLSchemaRelationType.AllRelations)
            mDefaultList = New SQLSchemaDefaultList(mstrSchemaSourceConnectionString)
            ' The rule list's constructor only stores the connection string and source name, so no
            ' rule rows are read at this point.
            mRuleList = New SQLSchemaRuleList(mstrSchemaSourceConnectionString)

            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True
        End Function

        ''' <summary>
        ''' Shadows hides the base ResetSchema, so a call through a SQLSchemaObjectBase reference
        ''' runs only the base version and skips the cascade below.
        ''' </summary>
        Public Overridable Shadows Function ResetSchema() As Boolean
            MyBase.ResetSchema()

            ' The base reset runs first. Then the database list and its Current database are
            ' reset, in that order, and both are reached through the Databases getter and its
            ' CheckSchemaLoaded.
            Me.Databases.ResetSchema()
            Me.Databases.Current.ResetSchema()

            Return True
        End Function

#End Region

    End Class

End Namespace
