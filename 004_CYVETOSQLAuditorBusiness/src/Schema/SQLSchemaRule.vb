' Holds one SQL Server rule read from the schema source and turns it into CREATE, ALTER or DROP
' text. The owning list fills the fields through the setters right after construction. Every
' getter calls CheckSchemaLoaded first, and since LoadSchema here only sets the two flags, that
' check reads nothing further. Script emits the stored script for Create and Alter and builds a
' DROP RULE line from the name for Drop.
#Region " SQL Constants "

Option Strict On 
Option Explicit On

#End Region

#Region " Imports "

Imports System.Text

#End Region

Namespace Schema

    Public Class SQLSchemaRule : Inherits SQLSchemaObjectBase

#Region " Class Member Declarations "

        Protected mdteCreateDate As Date
        Protected mstrName, mstrOwner, mstrSQLScript, mstrText As String

#End Region

#Region " Class Methods "
        ''' <summary>
        ''' Create a new instance of this object
        ''' </summary>
        ''' <param name="pstrSchemaSourceConnectionString">
        ''' Connection string of the SQL Server which contains the source schema information
        ''' </param>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)
            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString

        End Sub


#End Region

#Region " Class Properties "

        Public Property CreateDate() As Date
            Get
                CheckSchemaLoaded()
                Return mdteCreateDate
            End Get
            Set(ByVal Value As Date)
                mdteCreateDate = Value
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

        Public Property Owner() As String
            Get
                CheckSchemaLoaded()
                Return mstrOwner
            End Get
            Set(ByVal Value As String)
                mstrOwner = Value
            End Set
        End Property

        Public WriteOnly Property SQLScript() As String
            Set(ByVal Value As String)
                ' Trim followed by one NewLine means the stored text always ends in exactly one
                ' line break, whatever whitespace the source column had. A Nothing value would
                ' make Trim throw NullReferenceException.
                mstrSQLScript = Value.Trim & System.Environment.NewLine
            End Set
        End Property

        Public Property Text() As String
            Get
                CheckSchemaLoaded()
                Return mstrText
            End Get
            Set(ByVal Value As String)
                mstrText = Value
            End Set
        End Property

#End Region

#Region " Class Functions "

        ''' <summary>
        ''' Perform any initalilzations which may be required the first time the schema
        ''' information is accessed.
        ''' </summary>
        Protected Overrides Function LoadSchema() As Boolean
            ' The list has already copied every field from its row, so marking the item loaded and
            ' current is all that is left to do.
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True
        End Function

        Public Overrides Function Script(ByVal scriptType As SQLScriptType) As String
            CheckSchemaLoaded()

            Dim ScriptBuilder As StringBuilder = New StringBuilder(50)
            ' A script type that no Case matches adds nothing, so the result is just the trailing
            ' NewLine. Example: Drop with name R1 yields "DROP RULE [R1]" and two line breaks.
            ' Create yields the stored script, whose own line break plus the one appended below
            ' leaves a blank line after it.
            Select Case scriptType
                Case SQLScriptType.Create, SQLScriptType.Alter
                    ScriptBuilder.Append(Me.mstrSQLScript)

                Case SQLScriptType.Drop
                    ScriptBuilder.Append("DROP RULE [" & Me.mstrName & "]" & System.Environment.NewLine)
            End Select

            ScriptBuilder.Append(System.Environment.NewLine)

            Return ScriptBuilder.ToString
        End Function

#End Region

    End Class

End Namespace
