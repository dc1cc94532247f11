' Loads every row of the schemaTables source into a list of SQLSchemaTable objects sorted by name.
' The tables are served by name, by position, by count and through For Each, and each of these
' accessors calls CheckSchemaLoaded first. Each loaded table receives this list's ParentDatabase,
' so that property has to be set before the load runs. GetTables and
' GetTablesWithoutTimestampColumn bypass both the list and the load check and return DataTables
' straight from two named queries.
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

    Public Class SQLSchemaTableList : Inherits SQLSchemaObjectBase : Implements IEnumerable

#Region " Class Member Declarations "

        ''' <summary>
        ''' This is copied into each table during LoadSchema, so changing it afterwards does not
        ''' update tables already loaded.
        ''' </summary>
        Protected mParentDatabase As SQLSchemaDatabase
        Protected maylTable As ArrayList = New ArrayList

#End Region

#Region " Class Constructors "

        ''' <summary>
        ''' Create a new instance of this object
        ''' </summary>
        ''' <param name="pstrSchemaSourceConnectionString">
        ''' Connection string of the SQL Server which contains the source schema information
        ''' </param>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)
            MyBase.New()

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrSchemaSourceSQL = "schemaTables"
        End Sub

#End Region

#Region " Class Properties "

        Public Property ParentDatabase() As SQLSchemaDatabase
            Get
                Return mParentDatabase
            End Get
            Set(ByVal Value As SQLSchemaDatabase)
                mParentDatabase = Value
            End Set
        End Property

        Default Public ReadOnly Property Item(ByVal pstrTableName As String) As SQLSchemaTable
            Get
                CheckSchemaLoaded()

                Dim objTable As SQLSchemaTable
                For Each objTable In Me.maylTable
                    ' Option Compare Text makes this case-insensitive. The first match in name
                    ' order is returned, or Nothing if none matches.
                    If objTable.Name = pstrTableName Then
                        Return objTable
                    End If
                Next
                Return Nothing
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SQLSchemaTable
            Get
                CheckSchemaLoaded()
                ' An out-of-range index makes the ArrayList throw ArgumentOutOfRangeException.
                Return CType(maylTable(index), SQLSchemaTable)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                CheckSchemaLoaded()
                Return Me.maylTable.Count
            End Get
        End Property

#End Region

#Region " Class Functions "

        Protected Overrides Function LoadSchema() As Boolean
            Dim objReader As OleDbDataReader = GetSchemaDataReader("SELECT * FROM [" & mstrSchemaSourceSQL & "] ORDER BY [Name]")
            Try
            ' Cleared so that a reload does not duplicate tables.
            maylTable.Clear()
            Do While objReader.Read
                Dim objTable As SQLSchemaTable = New SQLSchemaTable(Me.mstrSchemaSourceConnectionString)
                ' CreateDate, DataSpaceUsed, ID and Rows go through Convert, which throws on NULL.
                ' On a throw, the Finally closes the reader and the flags below stay unset.
                objTable.CreateDate = Convert.ToDateTime(objReader.Item("CreateDate"))
                objTable.DataSpaceUsed = Convert.ToInt32(objReader.Item("DataSpaceUsed"))
                objTable.ID = Convert.ToInt32(objReader.Item("ID"))
                objTable.Name = Convert.ToString(objReader.Item("Name"))
                objTable.Owner = Convert.ToString(objReader.Item("Owner"))
                objTable.RowCount = Convert.ToInt32(objReader.Item("Rows"))
                ' Only the scalar columns are set here, because each table builds its columns,
                ' indexes and relations in its own LoadSchema.
                objTable.SQLScript = Convert.ToString(objReader.Item("SQLScript"))
                objTable.ParentDatabase = Me.mParentDatabase
                maylTable.Add(objTable)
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
            Return maylTable.GetEnumerator
        End Function

        Public Function GetTables() As DataTable
            ' GetSchemaDataTable is called afresh on every call, independent of the loaded list,
            ' and the DataTable it returns is named after the query it came from.
            Return GetSchemaDataTable("SELECT * FROM [qrySchemaTables]", "qrySchemaTables")
        End Function

        Public Function GetTablesWithoutTimestampColumn() As DataTable
            'get all tables that have no timestamp column
            Return GetSchemaDataTable("SELECT * FROM [qrySchemaTablesWithoutTimestampColumn]", "qrySchemaTablesWithoutTimestampColumn")
        End Function

#End Region

    End Class

End Namespace
