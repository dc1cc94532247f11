' Loads every row of the schemaStoredProcedures source into a list of SQLSchemaStoredProcedure
' objects sorted by name. The items are served by name, by position, by count and through For
' Each. LoadSchema builds each item from one row and derives the in-script name from the raw
' script text before the script itself is stored. Every accessor calls CheckSchemaLoaded before
' touching the list.
Option Compare Text

#Region " SQL Constants "

Option Strict On 
Option Explicit On

#End Region

#Region " Imports "

Imports System.Collections
Imports System.Data.OleDb

#End Region

Namespace Schema

    Public Class SQLSchemaStoredProcedureList : Inherits SQLSchemaObjectBase : Implements IEnumerable

#Region " Class Member Declarations "

        Protected maylStoredProcedure As ArrayList = New ArrayList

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

        Default Public ReadOnly Property Item(ByVal pstrSPName As String) As SQLSchemaStoredProcedure
            Get
                CheckSchemaLoaded()

                Dim objStoredProcedure As SQLSchemaStoredProcedure
                For Each objStoredProcedure In Me.maylStoredProcedure
                    ' Option Compare Text makes the match case-insensitive. The first match in
                    ' name order is returned, or Nothing if there is none.
                    If objStoredProcedure.Name = pstrSPName Then
                        Return objStoredProcedure
                    End If
                Next
                Return Nothing
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal pintDBIndex As Integer) As SQLSchemaStoredProcedure
            Get
                CheckSchemaLoaded()
                ' An index outside 0 to Count - 1 makes the ArrayList throw
                ' ArgumentOutOfRangeException.
                Return CType(maylStoredProcedure(pintDBIndex), SQLSchemaStoredProcedure)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                CheckSchemaLoaded()
                Return Me.maylStoredProcedure.Count
            End Get
        End Property

#End Region

#Region " Class Functions "

        Protected Overrides Function LoadSchema() As Boolean
            Dim objReader As OleDbDataReader = GetSchemaDataReader("SELECT * FROM [schemaStoredProcedures] ORDER BY [Name]")
            Try
            ' Cleared first so that a reload replaces the items instead of appending duplicates.
            maylStoredProcedure.Clear()

            Do While objReader.Read
                Dim objStoredProcedure As SQLSchemaStoredProcedure = _
                    New SQLSchemaStoredProcedure(Me.mstrSchemaSourceConnectionString)
                objStoredProcedure.ID = Convert.ToInt32(objReader.Item("ID"))
                objStoredProcedure.Name = Convert.ToString(objReader.Item("Name"))
                ' Owner must be set before the next statement, which passes it to
                ' GetNameFromSQLScript. Reading it back goes through the new item's
                ' CheckSchemaLoaded, whose LoadSchema only sets flags.
                objStoredProcedure.Owner = Convert.ToString(objReader.Item("Owner"))
                ' The raw column text is used here, before the SQLScript setter trims it, and the
                ' derived name is trimmed on its own.
                objStoredProcedure.NameInSQLScript = GetNameFromSQLScript(Convert.ToString(objReader.Item("SQLScript")), _
                    DatabaseObjectType.Proc, objStoredProcedure.Owner).Trim
                objStoredProcedure.CreateDate = Convert.ToDateTime(objReader.Item("CreateDate"))
                ' Convert.ToBoolean treats any nonzero number as True and throws on NULL. On a
                ' throw, the Finally closes the reader and the flags below stay unset.
                objStoredProcedure.IsEncrypted = Convert.ToBoolean(objReader.Item("Encrypted"))
                objStoredProcedure.IsStartUp = Convert.ToBoolean(objReader.Item("StartUp"))
                objStoredProcedure.SQLScript = Convert.ToString(objReader.Item("SQLScript"))
                maylStoredProcedure.Add(objStoredProcedure)
            Loop
            Finally
            objReader.Close()
            End Try

            Me.mbolIsSchemaLoaded = True
            Me.mbolIsSchemaCurrent = True
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator _
                Implements System.Collections.IEnumerable.GetEnumerator
            CheckSchemaLoaded()
            Return maylStoredProcedure.GetEnumerator()
        End Function

#End Region

    End Class

End Namespace
