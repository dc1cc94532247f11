Option Compare Text

Imports System
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Data.OleDb


Namespace Schema

    '''<summary>
    '''A collection of SQLScriptView objects
    '''</summary>
    Public Class SQLSchemaViewList
        Inherits SQLSchemaObjectBase
        Implements IEnumerable

        'Collection of SQLScriptView objects in this list
        Protected maylView As New ArrayList


        '''<summary>
        '''Gets the specified SQLScriptView
        '''</summary>
        Default Public ReadOnly Property Item(ByVal pstrViewName As String) As SQLSchemaView

            Get

                ' Matching ignores case because this file uses Option Compare Text. The search is
                ' linear and returns Nothing when no view has that name.
                Dim view As SQLSchemaView
                CheckSchemaLoaded()
                For Each view In maylView
                    If view.Name = pstrViewName Then Return view
                Next

                Return Nothing

            End Get

        End Property


        '''<summary>
        '''Gets the specified SQLScriptView
        '''</summary>
        Default Public ReadOnly Property Item(ByVal pintDBIndex As Integer) As SQLSchemaView

            Get

                CheckSchemaLoaded()

                ' Positions follow the Name order of the last load. An index outside 0 to Count -
                ' 1 throws.
                Return CType(maylView(pintDBIndex), SQLSchemaView)

            End Get

        End Property


        '''<summary>
        '''Gets the number of SQLScriptView objects in this list
        '''</summary>
        Public ReadOnly Property Count() As Integer

            Get

                CheckSchemaLoaded()

                Return maylView.Count()

            End Get

        End Property


        '''<summary>
        '''Gets the schema from the local store
        '''</summary>
        '''<returns>
        '''true if the schema was successfully loaded
        '''</returns>
        Protected Overrides Function LoadSchema() As Boolean

            Dim rdr As OleDbDataReader
            Dim view As SQLSchemaView

            ' Rows are sorted by Name, so the integer indexer and enumeration follow that order.
            rdr = GetSchemaDataReader("SELECT * FROM [schemaViews] ORDER BY [Name]")
            Try

            ' Clearing first makes a reload replace the earlier views instead of adding to them.
            maylView.Clear()

            While (rdr.Read())

                view = New SQLSchemaView(mstrSchemaSourceConnectionString)

                ' Convert.ToString turns a null column into an empty string, but
                ' Convert.ToDateTime and Convert.ToBoolean throw on a null column.
                view.Name = Convert.ToString(rdr("Name"))
                view.Owner = Convert.ToString(rdr("Owner"))
                view.NameInSQLScript = GetNameFromSQLScript(Convert.ToString(rdr("SQLScript")), DatabaseObjectType.View, view.Owner)
                view.CreateDate = Convert.ToDateTime(rdr("CreateDate"))
                view.IsVerified = Convert.ToBoolean(rdr("Verified"))
                view.SQLScript = Convert.ToString(rdr("SQLScript"))
                view.ViewProblem = Convert.ToString(rdr("ViewProblem"))

                maylView.Add(view)

            End While

            Finally
            rdr.Close()
            End Try

            ' The flags are set only after every row has been read. If reading throws, this line
            ' is not reached.
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True

        End Function


        '''<summary>
        '''Constructor
        '''</summary>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrSchemaSourceSQL = "schemaViews"

        End Sub


#Region "IEnumerable Interface"

        '''<summary>
        '''Gets the enumerator for this list
        '''</summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator

            ' The list is checked before the enumerator is handed out, the same as the other
            ' accessors.
            CheckSchemaLoaded()

            Return Me.maylView.GetEnumerator

        End Function

#End Region

    End Class


End Namespace
