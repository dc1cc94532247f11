' Holds one stored procedure read from the schema source and produces CREATE, ALTER or DROP text
' for it, optionally under an owner other than its own. The list fills every field through the
' setters, including NameInSQLScript, the name as it appears inside the stored script. To get the
' script text, UpdateSQLScript hands ReplaceObjectName the script, that in-script name, the real
' name and, in one overload, an owner. Both Script overloads return only a message line while
' NamingConventions reports an empty stored procedure prefix.
Option Compare Text
Option Strict On
Option Explicit On 

Imports System.Text

Namespace Schema

    Public Class SQLSchemaStoredProcedure : Inherits SQLSchemaObjectBase

#Region " Class Member Declarations "

        Protected mintID As Integer
        Protected mstrName As String
        ''' <summary>
        ''' The list sets this from GetNameFromSQLScript, and it is passed to ReplaceObjectName
        ''' alongside mstrName.
        ''' </summary>
        Protected mstrNameInSQLScript As String
        Protected mstrOwner As String
        Protected mdteCreateDate As Date
        Protected mblnIsStartUp As Boolean
        Protected mblnIsEncrypted As Boolean
        Protected mstrSQLScript As String

#End Region

#Region " Class Methods "

        ''' <summary>
        ''' Create a new instance of this object
        ''' </summary>
        ''' <param name="pstrSchemaSourceConnectionString">
        ''' Connection string of the SQL Server which contains the source schema information
        ''' </param>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)
            MyBase.New()

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrSchemaSourceSQL = "schemaStoredProcedures"
        End Sub

#End Region

#Region " Class Properties "

        Public Property ID() As Integer
            Get
                CheckSchemaLoaded()
                Return mintID
            End Get
            Set(ByVal Value As Integer)
                mintID = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                CheckSchemaLoaded()
                Return mstrName
            End Get
            Set(ByVal Value As String)
                mstrName = Value
            End Set
        End Property

        Public Property NameInSQLScript() As String
            Get
                CheckSchemaLoaded()
                Return mstrNameInSQLScript
            End Get
            Set(ByVal Value As String)
                mstrNameInSQLScript = Value
            End Set
        End Property

        Public Property Owner() As String
            Get
                CheckSchemaLoaded()
                Return mstrOwner
            End Get
            Set(ByVal Value As String)
                mstrOwner = Value
            End Set
        End Property

        Public Property CreateDate() As Date
            Get
                CheckSchemaLoaded()
                Return mdteCreateDate
            End Get
            Set(ByVal Value As Date)
                mdteCreateDate = Value
            End Set
        End Property

        Public Property IsEncrypted() As Boolean
            Get
                CheckSchemaLoaded()
                Return mblnIsEncrypted
            End Get
            Set(ByVal Value As Boolean)
                mblnIsEncrypted = Value
            End Set
        End Property

        Public Property IsStartUp() As Boolean
            Get
                CheckSchemaLoaded()
                Return mblnIsStartUp
            End Get
            Set(ByVal Value As Boolean)
                mblnIsStartUp = Value
            End Set
        End Property

        Public Property SQLScript() As String
            Get
                CheckSchemaLoaded()
                Return mstrSQLScript
            End Get
            Set(ByVal Value As String)
                ' Trim plus one NewLine makes the script end in exactly one line break. A Nothing
                ' value makes Trim throw NullReferenceException.
                mstrSQLScript = Value.Trim & System.Environment.NewLine
            End Set
        End Property

#End Region

#Region " Class Functions "

        ''' <summary>
        ''' This only sets the flags, because the list has already filled every field, so the
        ''' getters' CheckSchemaLoaded finds nothing further to read.
        ''' </summary>
        Protected Overrides Function LoadSchema() As Boolean
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True
        End Function

        Protected Function UpdateSQLScript(ByVal pScriptType As SQLScriptType, ByVal strOwner As String, ByVal pDatabaseObjectType As DatabaseObjectType) As String
            ' The owner argument is passed on, so Script(type, owner) can write the procedure
            ' under another owner.
            Return ReplaceObjectName(DatabaseObjectType.Proc, mstrSQLScript, Me.NameInSQLScript, mstrName, strOwner)
        End Function

        ''' <summary>
        ''' This is added for StoredProcedureBase, on BusinessService, it will not update the owner of the SP
        ''' We don't need this method for the business layer though
        ''' </summary> 
        Protected Function UpdateSQLScript(ByVal pScriptType As SQLScriptType) As String
            ' Unlike the overload above, this one passes no owner to ReplaceObjectName.
            Return ReplaceObjectName(DatabaseObjectType.Proc, mstrSQLScript, Me.NameInSQLScript, mstrName)
        End Function

        ''' <summary>
        ''' Because of Shadows, a call through a SQLSchemaObjectBase reference reaches the base
        ''' Script, not this one, so callers need a SQLSchemaStoredProcedure reference.
        ''' </summary>
        Public Shadows Function Script(ByVal scriptType As SQLScriptType) As String
            'Check if the StoredProcedure is loaded
            CheckSchemaLoaded()

            If (NamingConventions.IsEmptyPrefixStoredProcedure) Then
                ' The message starts with -- so that, if it is run as SQL, it is only a comment.
                Return "-- You didn't enter any valid prefix for store procedure, the script cannot be generated."
            End If

            Dim sbScript = New StringBuilder(50)
            Select Case scriptType
                Case SQLScriptType.Create
                    ' Create and Alter give ReplaceObjectName the same arguments, since
                    ' UpdateSQLScript does not forward the script type, so both cases yield the
                    ' same text.
                    sbScript.Append(UpdateSQLScript(SQLScriptType.Create, mstrOwner, DatabaseObjectType.Proc))

                Case SQLScriptType.Alter
                    sbScript.Append(UpdateSQLScript(SQLScriptType.Alter, mstrOwner, DatabaseObjectType.Proc))

                Case SQLScriptType.Drop
                    ' An empty or Nothing owner falls back to dbo, because in VB Nothing = "" is
                    ' True. With owner "" and name uspList this gives "DROP PROCEDURE
                    ' [dbo].[uspList]" wrapped in line breaks.
                    sbScript.Append(System.Environment.NewLine & String.Format("DROP PROCEDURE [{0}].[{1}]", _
                        IIf(Me.Owner = "", "dbo", Me.Owner), Me.mstrName) & System.Environment.NewLine)
            End Select

            ' Every result ends with two extra line breaks, including the result for a script type
            ' that no Case matches.
            sbScript.Append(System.Environment.NewLine & System.Environment.NewLine)

            Return sbScript.ToString
        End Function

        ''' <summary>
        ''' This is for dropping stored procedure
        ''' </summary>
        Public Shadows Function Script(ByVal scriptType As SQLScriptType, ByVal strOwner As String) As String
            'Check if the StoredProcedure is loaded
            CheckSchemaLoaded()

            If (NamingConventions.IsEmptyPrefixStoredProcedure) Then
                Return "-- You didn't enter any valid prefix for store procedure, the script cannot be generated."
            End If

            Dim sbScript = New StringBuilder(50)
            ' Create and Alter rewrite the script with strOwner in place of the loaded owner.
            Select Case scriptType
                Case SQLScriptType.Create
                    sbScript.Append(UpdateSQLScript(SQLScriptType.Create, strOwner, DatabaseObjectType.Proc))

                Case SQLScriptType.Alter
                    sbScript.Append(UpdateSQLScript(SQLScriptType.Alter, strOwner, DatabaseObjectType.Proc))

                Case SQLScriptType.Drop
                    ' As in the one-argument overload, but under the owner passed in.
                    sbScript.Append(System.Environment.NewLine & String.Format("DROP PROCEDURE [{0}].[{1}]", _
                        IIf(strOwner = "", "dbo", strOwner), Me.mstrName) & System.Environment.NewLine)
            End Select

            sbScript.Append(System.Environment.NewLine & System.Environment.NewLine)

            Return sbScript.ToString
        End Function

#End Region

    End Class

End Namespace
