' Holds one default, either a database-level default object or a default constraint bound to a
' table column, and generates the SQL to create, alter or drop it. The default list fills its
' fields through the setters, and LoadSchema only sets the loaded flags without reading anything.
' Script picks the generator from the default type. Database defaults reuse the stored SQLScript
' text, while column defaults are built as ALTER TABLE statements from owner, table, column, name
' and text.
Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports CYVETO.SQLAuditor.Common

Namespace Schema

    Public Class SQLSchemaDefault
        Inherits SQLSchemaObjectBase

        '-----------------------
        ' Protected Member Vars
        '------------------------
        Protected mDefaultType As SQLSchemaDefaultType = SQLSchemaDefaultType.Database

        Protected mdteCreateDate As DateTime
        Protected mstrOwner As String
        Protected mstrTableName As String
        Protected mstrColumnName As String
        Protected mstrName As String
        Protected mstrSQLScript As String
        ''' <summary>
        ''' The default's expression, inserted verbatim after DEFAULT in column scripts, so it must
        ''' already be valid SQL such as (0).
        ''' </summary>
        Protected mstrText As String

        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)
            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
        End Sub

        Public Property CreateDate() As DateTime
            Get
                CheckSchemaLoaded()
                Return mdteCreateDate
            End Get
            Set(ByVal Value As DateTime)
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

        ''' <summary>
        ''' Write-only: the stored text is read back only when Script emits a database-level Create
        ''' or Alter.
        ''' </summary>
        Public WriteOnly Property SQLScript() As String
            Set(ByVal Value As String)
                mstrSQLScript = Value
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

        Public Property TableName() As String
            Get
                CheckSchemaLoaded()
                Return mstrTableName
            End Get
            Set(ByVal Value As String)
                mstrTableName = Value
            End Set
        End Property

        Public Property ColumnName() As String
            Get
                CheckSchemaLoaded()
                Return mstrColumnName
            End Get
            Set(ByVal Value As String)
                mstrColumnName = Value
            End Set
        End Property

        Public Property Type() As SQLSchemaDefaultType
            Get
                CheckSchemaLoaded()
                Return mDefaultType
            End Get
            Set(ByVal Value As SQLSchemaDefaultType)
                mDefaultType = Value
            End Set
        End Property

        '----------------------
        ' Protected Methods
        '-----------------------
        Protected Overrides Function LoadSchema() As Boolean

            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True
        End Function

        ''' <summary>
        ''' Example: owner dbo, table Orders, name DF_Qty, text (0), column Qty with Create gives
        ''' ALTER TABLE [dbo].[Orders] ADD CONSTRAINT, then a tab-indented [DF_Qty] DEFAULT (0) FOR
        ''' [Qty] line, then a blank line. Create and Alter give the same ADD. An unlisted script
        ''' type leaves only the ALTER TABLE prefix.
        ''' </summary>
        Protected Function ScriptDefaultForColumn(ByVal scriptType As SQLScriptType) As String

            Dim sql As New StringBuilder(50)

            sql.Append("ALTER TABLE [" & mstrOwner & "].[" & mstrTableName & "] ")

            Select Case scriptType
                Case SQLScriptType.Create, SQLScriptType.Alter
                    sql.Append("ADD CONSTRAINT" & Environment.NewLine & vbTab & _
                                "[" & mstrName & "] DEFAULT " & mstrText & " FOR [" & mstrColumnName & "]" & Environment.NewLine)
                Case SQLScriptType.Drop
                    sql.Append(Environment.NewLine & vbTab & "DROP CONSTRAINT [" & mstrName & "]")
            End Select
            ' Always appended, so every script ends with a line break regardless of branch.
            sql.Append(Environment.NewLine)

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' Create and Alter both return the saved SQLScript unchanged; for an unlisted script type
        ''' the result is just a line break.
        ''' </summary>
        Protected Function ScriptDefaultForDatabase(ByVal scriptType As SQLScriptType) As String

            Dim sql As New StringBuilder(50)

            Select Case scriptType
                Case SQLScriptType.Create, SQLScriptType.Alter
                    sql.Append(mstrSQLScript)
                Case SQLScriptType.Drop
                    sql.Append("DROP DEFAULT [" & mstrName & "]" & Environment.NewLine)
            End Select
            sql.Append(Environment.NewLine)

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' Calls CheckSchemaLoaded before dispatching; the None type yields a SQL comment line
        ''' rather than a statement.
        ''' </summary>
        Public Overrides Function Script(ByVal scriptType As SQLScriptType) As String
            CheckSchemaLoaded()

            Dim strReturnString As String

            Select Case mDefaultType

                Case SQLSchemaDefaultType.Database
                    strReturnString = ScriptDefaultForDatabase(scriptType)

                Case SQLSchemaDefaultType.Column
                    strReturnString = ScriptDefaultForColumn(scriptType)


                Case SQLSchemaDefaultType.None
                    strReturnString = "-- Invalid Default Type"

            End Select

            Return strReturnString

        End Function

    End Class

End Namespace
