' Loads the index rows stored for one table in the audit store, optionally limited to the rows for
' one column, and exposes them as a lookup and an enumerable collection of SQLSchemaIndex objects.
' LoadSchema orders the rows by index name and then column order, creating one object per row. An
' index with several key columns therefore appears once per column under the same Name. Each
' object fetches its own column list only when first used. The shared GetIndexFileGroupList
' separately reports the filegroups in use and which one occurs most often.
Option Compare Text
Option Explicit On 
Option Strict On

Imports System.Data
Imports System.Data.OleDb
Imports CYVETO.Framework.Data
Namespace Schema

    Public Class SQLSchemaIndexList

        Inherits SQLSchemaObjectBase
        Implements IEnumerable

        ''' <summary>
        ''' Holds one SQLSchemaIndex per schemaIndexes row. LoadSchema clears it before refilling,
        ''' so a reload does not add duplicates.
        ''' </summary>
        Protected maylIndex As New ArrayList
        Protected mstrTableNameOwner As String
        Protected mstrColumnNameOwner As String


        ' Added for expanded indexes
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String, _
                        ByVal pstrTableNameOwner As String, _
                        ByVal pstrColumnNameOwner As String)

            ' The column filter is stored before the shared setup runs. The two-argument
            ' constructor leaves it as Nothing, which VB compares equal to String.Empty, so no
            ' column filter is applied.
            mstrColumnNameOwner = pstrColumnNameOwner

            Call Me.ConstructorInternal(pstrSchemaSourceConnectionString, _
                    pstrTableNameOwner)

        End Sub

        Public Sub New(ByVal pstrSchemaSourceConnectionString As String, _
                        ByVal pstrTableNameOwner As String)

            Call Me.ConstructorInternal(pstrSchemaSourceConnectionString, _
                    pstrTableNameOwner)

        End Sub


        Protected Sub ConstructorInternal(ByVal pstrSchemaSourceConnectionString As String, _
                                        ByVal pstrTableNameOwner As String)

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrTableNameOwner = pstrTableNameOwner

            mstrSchemaSourceSQL = "schemaIndexes"

        End Sub
        ''' <summary>
        ''' Returns the first index whose Name matches, ignoring case under Option Compare Text; a
        ''' multi-column index yields its first-column row. If nothing matches, the loop ends and
        ''' the property returns Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal pstrIndexName As String) As SQLSchemaIndex
            Get
                Call Me.CheckSchemaLoaded()
                Dim objIndex As SQLSchemaIndex
                For Each objIndex In maylIndex
                    If CStr(objIndex.Name) = pstrIndexName Then
                        Return objIndex
                    End If
                Next objIndex

            End Get

        End Property

        ''' <summary>
        ''' Uses a zero-based position in load order. A position outside the list makes ArrayList
        ''' throw ArgumentOutOfRangeException.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As SQLSchemaIndex
            Get
                Call Me.CheckSchemaLoaded()

                Return CType(maylIndex(index), SQLSchemaIndex)

            End Get

        End Property

        Public Property TableNameOwner() As String
            Get
                Return mstrTableNameOwner
            End Get

            Set(ByVal Value As String)
                mstrTableNameOwner = Value
            End Set

        End Property

        Public Property ColumnNameOwner() As String
            Get
                Return mstrColumnNameOwner
            End Get

            Set(ByVal Value As String)
                mstrColumnNameOwner = Value
            End Set

        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Call Me.CheckSchemaLoaded()
                Return maylIndex.Count
            End Get

        End Property

        ''' <summary>
        ''' Returns every FileGroup value in the order the query gives them. The ByRef argument
        ''' receives the group with the highest FileGroupCount. Because the comparison is strict,
        ''' the first of several tied groups wins. When no row has a count above 0, the argument
        ''' keeps the value the caller passed in.
        ''' </summary>
        Public Shared Function GetIndexFileGroupList(ByRef strFileGroupCountMax As String) As ArrayList
            Dim ListFileGroup As ArrayList
            Dim cnnOleDB As New OleDb.OleDbConnection(CYVETOGeneral.gstrCnnStrAccessAuditorData)
            Dim cmdIndexFileGroup As New Data.OleDb.OleDbCommand("SELECT * FROM [qryIndexFileGroup]", cnnOleDB)

            Dim reader As Data.OleDb.OleDbDataReader

            Dim intFileGroupMax As Integer = 0
            ListFileGroup = New ArrayList
            With cnnOleDB
                Try
                    .Open()
                    reader = cmdIndexFileGroup.ExecuteReader()

                    While reader.Read()
                        With ListFileGroup
                            Call .Add(reader("FileGroup").ToString)

                            If intFileGroupMax < Convert.ToInt32(reader("FileGroupCount")) Then
                                intFileGroupMax = Convert.ToInt32(reader("FileGroupCount"))
                                strFileGroupCountMax = reader("FileGroup").ToString
                            End If
                        End With
                    End While
                    reader.Close()

                Finally
                    ' Closing the connection in Finally also runs when a read or conversion
                    ' throws.
                    .Close()
                End Try
            End With
            GetIndexFileGroupList = ListFileGroup
        End Function

        ''' <summary>
        ''' Filters on the table name and, when set, on one column, doubling single quotes in both.
        ''' The sort by Name and then ColumnOrder keeps the rows of each index adjacent and in key
        ''' order.
        ''' </summary>
        Protected Overrides Function LoadSchema() As Boolean

            Dim rdr As OleDbDataReader
            Dim objIndex As SQLSchemaIndex

            Dim strSQL As String = "SELECT * FROM [" + mstrSchemaSourceSQL _
                        + "] " + "WHERE [ObjectName]='" + Replace(mstrTableNameOwner, "'", "''") + "' "

            ' Added for expanded indexes
            If mstrColumnNameOwner = String.Empty Then
            Else

                strSQL = strSQL + _
                    "AND [ColumnName] = '" & Replace(mstrColumnNameOwner, "'", "''") & "' "

            End If

            strSQL = strSQL + "ORDER BY [Name], [ColumnOrder]"

            rdr = Me.GetSchemaDataReader(strSQL)
            Try

            maylIndex.Clear()

            While rdr.Read

                ' Every field is copied from the row through Convert; a DBNull string becomes an
                ' empty string, while a DBNull number or flag makes Convert throw.
                objIndex = New SQLSchemaIndex(mstrSchemaSourceConnectionString)
                objIndex.IsClustered = Convert.ToBoolean(rdr("Clustered"))
                objIndex.ColumnName = Convert.ToString(rdr("ColumnName"))
                objIndex.ColumnOrder = Convert.ToInt32(rdr("ColumnOrder"))
                objIndex.FillFactor = Convert.ToInt32(rdr("FillFactor"))
                objIndex.IsIgnoreDuplicates = Convert.ToBoolean(rdr("Ignoredup"))
                objIndex.IsOnComputed = Convert.ToBoolean(rdr("IsOnComputed"))
                objIndex.Name = Convert.ToString(rdr("Name"))
                objIndex.IsNoRecompute = Convert.ToBoolean(rdr("NoRecompute"))
                objIndex.ObjectName = Convert.ToString(rdr("ObjectName"))
                objIndex.ObjectOwner = Convert.ToString(rdr("ObjectOwner"))
                objIndex.ObjectType = Convert.ToString(rdr("ObjectType"))
                objIndex.IsOrder = Convert.ToBoolean(rdr("Order"))
                objIndex.IsPadded = Convert.ToBoolean(rdr("Pad"))
                objIndex.IsPrimaryKey = Convert.ToBoolean(rdr("PrimaryKey"))
                objIndex.Size = Convert.ToInt32(rdr("Size"))
                objIndex.SQLScript = Convert.ToString(rdr("SQLScript"))

                objIndex.IsUniqueConstraint = Convert.ToBoolean(rdr("UniqueConstraint"))
                objIndex.IsUniqueIndex = Convert.ToBoolean(rdr("UniqueIndex"))
                objIndex.FileGroup = Convert.ToString(rdr("FileGroup"))

                maylIndex.Add(objIndex)

            End While

            Finally
            ' The reader is closed even if building an object throws. In that case the load flags
            ' below are not set.
            rdr.Close()
            End Try

            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True

        End Function

        ''' <summary>
        ''' Loads the schema if needed and hands back the ArrayList's own enumerator, so a reload
        ''' that clears the list during enumeration invalidates that enumerator.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator _
                Implements IEnumerable.GetEnumerator

            Call Me.CheckSchemaLoaded()
            Return maylIndex.GetEnumerator
        End Function

    End Class

End Namespace
