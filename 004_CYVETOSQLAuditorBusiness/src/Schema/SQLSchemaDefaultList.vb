' Loads defaults from the schema source in one of two modes chosen by the constructor. With no
' owning table it lists database-level defaults from schemaDefaults. With a table and column it
' reads that column's default from qrySchemaColumnDefault. Each row becomes a SQLSchemaDefault
' whose type, and for column defaults whose table and column names, come from this list rather
' than from the row. Option Compare Text makes the by-name lookup ignore case.
Option Compare Text

Imports System.Collections
Imports System.Data.OleDb

Namespace Schema

    Public Class SQLSchemaDefaultList
        Inherits SQLSchemaObjectBase
        Implements IEnumerable

        '-------------------
        ' Member Variables
        '-------------------
        Protected maylDefault As New ArrayList
        Protected mstrTableNameOwner As String
        ''' <summary>
        ''' Both stay Nothing under the one-argument constructor, which LoadSchema treats as
        ''' database mode.
        ''' </summary>
        Protected mstrColumnNameOwner As String

        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString

        End Sub

        Public Sub New(ByVal pstrSchemaSourceConnectionString As String, ByVal pstrTableName As String, ByVal pstrColumnName As String)

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrTableNameOwner = pstrTableName
            mstrColumnNameOwner = pstrColumnName

        End Sub

        ''' <summary>
        ''' Returns the first default whose Name matches without regard to case, or Nothing when
        ''' none does.
        ''' </summary>
        Public ReadOnly Property Item(ByVal pstrDefaultName As String) As SQLSchemaDefault
            Get
                CheckSchemaLoaded()

                For Each dflt As SQLSchemaDefault In maylDefault
                    If dflt.Name = pstrDefaultName Then
                        Return dflt
                    End If
                Next
                Return Nothing

            End Get
        End Property

        Public ReadOnly Property Item(ByVal index As Integer) As SQLSchemaDefault
            Get
                CheckSchemaLoaded()
                Return CType(maylDefault.Item(index), SQLSchemaDefault)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                CheckSchemaLoaded()
                Return maylDefault.Count
            End Get
        End Property

        Protected Overrides Function LoadSchema() As Boolean

            Dim dflt As SQLSchemaDefault
            Dim dfltType As SQLSchemaDefaultType

            ' In Visual Basic a Nothing string compares equal to String.Empty, so the one-argument
            ' constructor lands here just as an explicit empty table name does.
            If mstrTableNameOwner = String.Empty Then
                ' Unlike the other lists, mstrSchemaSourceSQL here holds the whole query, rebuilt
                ' on each load.
                mstrSchemaSourceSQL = "SELECT * FROM [schemaDefaults] ORDER BY [Name]"
                dfltType = SQLSchemaDefaultType.Database
            Else
                ' Quotes in both names are doubled, e.g. Order's becomes 'Order''s'; no ORDER BY
                ' is given in this mode.
                mstrSchemaSourceSQL = String.Format("SELECT * FROM [qrySchemaColumnDefault] " & _
                    "WHERE [TableName]='{0}' AND [ColumnName]='{1}'", Replace(mstrTableNameOwner, "'", "''"), Replace(mstrColumnNameOwner, "'", "''"))
                dfltType = SQLSchemaDefaultType.Column
            End If

            Dim dr As OleDbDataReader = GetSchemaDataReader(mstrSchemaSourceSQL)
            Try
            maylDefault.Clear()
            Do While dr.Read()
                dflt = New SQLSchemaDefault(mstrSchemaSourceConnectionString)

                dflt.Type = dfltType
                If dfltType = SQLSchemaDefaultType.Column Then
                    dflt.TableName = mstrTableNameOwner
                    dflt.ColumnName = mstrColumnNameOwner
                End If

                ' Convert.ToDateTime throws on a DBNull CreateDate, which aborts the load after
                ' the Finally closes the reader.
                dflt.CreateDate = Convert.ToDateTime(dr("CreateDate"))
                dflt.Name = Convert.ToString(dr("Name"))
                dflt.Owner = Convert.ToString(dr("Owner"))
                ' SQLScript is read in both modes even though only database defaults use it when
                ' scripting.
                dflt.SQLScript = Convert.ToString(dr("SQLScript"))
                dflt.Text = Convert.ToString(dr("Text"))

                maylDefault.Add(dflt)
            Loop
            Finally
            dr.Close()
            End Try
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True
        End Function

        '-----------------------
        ' Public Methods
        '------------------------
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            CheckSchemaLoaded()
            Return maylDefault.GetEnumerator()
        End Function

    End Class

End Namespace
