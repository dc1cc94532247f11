' Holds the columns of one table in an ArrayList and fills that list from the base class's schema
' reader. LoadSchema clears the list and reads one row per column. For each row it copies every
' value into a new SQLSchemaColumn through the setters and attaches ParentTable, so the column can
' later script its collation. Every IList member, Count, the enumerator and the name lookup call
' CheckSchemaLoaded before touching the ArrayList. Two helper queries return candidate columns for
' the table named in TableNameOwner.
Option Compare Text
Option Strict On
Option Explicit On

#Region " Imports "

Imports System.Data.OleDb

#End Region

Namespace Schema

    Public Class SQLSchemaColumnList
        Inherits SQLSchemaObjectBase
        Implements IEnumerable, IList

#Region " Private Variables "

        Protected mParentTable As SQLSchemaTable
        ''' <summary>
        ''' Backing store for every list member below; LoadSchema clears it and then refills it.
        ''' </summary>
        Protected maylColumn As New ArrayList
        ''' <summary>
        ''' Read only by the two candidate queries, as the value of their ObjectName filter.
        ''' </summary>
        Protected mstrTableNameOwner As String

#End Region

#Region " Methods and Constructors "

        ''' <summary>
        ''' The source SQL kept here is what LoadSchema hands to GetSchemaDataReader.
        ''' </summary>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String, ByVal pstrSchemaSourceSQL As String)
            MyBase.mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            MyBase.mstrSchemaSourceSQL = pstrSchemaSourceSQL
        End Sub

#End Region

#Region " Public properties "

        ''' <summary>
        ''' LoadSchema copies this onto each column it builds, so it must be set before loading if
        ''' any column has a collation.
        ''' </summary>
        Public Property ParentTable() As SQLSchemaTable
            Get
                Return mParentTable
            End Get
            Set(ByVal value As SQLSchemaTable)
                mParentTable = value
            End Set
        End Property

        ''' <summary>
        ''' Walks the list in order and returns the first column whose Name matches, or Nothing if
        ''' none does; under Option Compare Text the match ignores case, so id finds a column named
        ''' ID.
        ''' </summary>
        Public Default ReadOnly Property [Item](ByVal pstrColumnName As String) As SQLSchemaColumn
            Get

                Dim column As SQLSchemaColumn

                Me.CheckSchemaLoaded()
                For Each column In maylColumn
                    If column.Name = pstrColumnName Then
                        Return column
                    End If
                Next

                Return Nothing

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

        ''' <summary>
        ''' Reflects whatever LoadSchema and later Add, Insert or Remove calls left in the list.
        ''' </summary>
        Public ReadOnly Property Count() As Integer Implements IList.Count
            Get
                Me.CheckSchemaLoaded()
                Return maylColumn.Count
            End Get
        End Property

#End Region

#Region " Public methods, delegate methods, constructors "

        ''' <summary>
        ''' Builds one SQLSchemaColumn per reader row, in the order the reader returns them, and
        ''' sets the loaded and current flags only after the reader has been closed without an
        ''' error.
        ''' </summary>
        Protected Overloads Overrides Function LoadSchema() As Boolean

            Dim rdr As OleDbDataReader
            Dim column As SQLSchemaColumn

            rdr = MyBase.GetSchemaDataReader(mstrSchemaSourceSQL)
            Try
            ' Clearing first means a reload replaces the earlier columns instead of appending
            ' duplicates.
            maylColumn.Clear()

            Do While rdr.Read

                column = New SQLSchemaColumn(MyBase.mstrSchemaSourceConnectionString)

                column.ParentTable = mParentTable
                ' Convert.ToBoolean and Convert.ToInt32 throw on DBNull, so a null in any flag or
                ' number column stops the load; Convert.ToString turns DBNull into an empty
                ' string.
                column.IsAllow_Nulls = Convert.ToBoolean(rdr.Item("Allow_Nulls"))
                ' A null collation becomes an empty string, which makes Script leave out the
                ' COLLATE clause.
                column.Collation = Convert.ToString(rdr.Item("Collation"))
                column.Datatype = Convert.ToString(rdr.Item("Datatype"))

                ' When the row marks a default object, Default_Value supplies the default's name
                ' and Default_Owner its owner. Otherwise, Default_Owner goes into DefaultName and
                ' Default_Value into the inline DefaultValue.
                If Convert.ToBoolean(rdr.Item("Default_Object")) Then
                    column.DefaultName = Convert.ToString(rdr.Item("Default_Value"))
                    column.DefaultOwner = Convert.ToString(rdr.Item("Default_Owner"))
                Else
                    column.DefaultName = Convert.ToString(rdr.Item("Default_Owner"))
                    column.DefaultValue = Convert.ToString(rdr.Item("Default_Value"))
                End If

                column.Description = Convert.ToString(rdr.Item("Description"))
                column.Formula = Convert.ToString(rdr.Item("Formula"))
                column.IsIdentity = Convert.ToBoolean(rdr.Item("Identity"))
                column.Identity_Increment = Convert.ToInt32(rdr.Item("Identity_Increment"))
                column.Identity_Seed = Convert.ToInt32(rdr.Item("Identity_Seed"))
                column.Is_RowGUID = Convert.ToBoolean(rdr.Item("Is_RowGUID"))
                column.IsKey = Convert.ToBoolean(rdr.Item("Key"))
                column.Length = Convert.ToInt32(rdr.Item("Length"))
                column.Name = Convert.ToString(rdr.Item("Name"))
                column.ObjectName = Convert.ToString(rdr.Item("ObjectName"))
                column.ObjectOwner = Convert.ToString(rdr.Item("ObjectOwner"))
                column.ObjectType = Convert.ToString(rdr.Item("ObjectType"))
                column.Precision = Convert.ToInt32(rdr.Item("Precision"))
                column.Rule = Convert.ToString(rdr.Item("Rule"))
                column.Rule_Owner = Convert.ToString(rdr.Item("Rule_Owner"))
                column.Scale = Convert.ToInt32(rdr.Item("Scale"))

                'System tables do not have an Order
                If rdr.Item("Order") Is DBNull.Value Then
                    ' Every column without an Order value shares ColumnOrder 1.
                    column.ColumnOrder = 1
                Else
                    column.ColumnOrder = Convert.ToInt32(rdr.Item("Order"))
                End If

                maylColumn.Add(column)
            Loop

            Finally
            ' Closing in Finally releases the reader even when a conversion above throws.
            rdr.Close()
            End Try

            ' If a conversion threw, these lines are never reached, so the flags keep their
            ' earlier values.
            MyBase.mbolIsSchemaLoaded = True
            MyBase.mbolIsSchemaCurrent = True

        End Function


        ''' <summary>
        ''' Returns the ArrayList's own enumerator, which throws if the list is changed while it is
        ''' being enumerated.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Me.CheckSchemaLoaded()
            Return maylColumn.GetEnumerator
        End Function

        Public Function GetClusteredIndexCandidateColumns() As DataTable

            ' Single quotes are doubled so the owner-qualified name stays inside the SQL string
            ' literal; O'Brien becomes O''Brien.
            Return GetSchemaDataTable("SELECT * FROM [qrySchemaColumnsClusteredIndexCandidatesStats] WHERE [ObjectName]='" & Replace(mstrTableNameOwner, "'", "''") & "' ", "schemaColumns")

        End Function

        Public Function GetPrimaryKeyCandidateColumns() As DataTable

            ' Builds the same escaped ObjectName filter as the clustered-index query above.
            Return GetSchemaDataTable("SELECT * FROM [qrySchemaColumnsClusteredIndexCandidatesStats] WHERE [ObjectName]='" & Replace(mstrTableNameOwner, "'", "''") & "'", "schemaColumns")

        End Function

        ''' <summary>
        ''' Always throws, whatever array and index are passed.
        ''' </summary>
        Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo

            Throw New System.NotSupportedException("CopyTo is not supported")

        End Sub

        Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
            Get
                CheckSchemaLoaded()
                Return maylColumn.IsSynchronized
            End Get
        End Property

        Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
            Get
                CheckSchemaLoaded()
                Return maylColumn.SyncRoot
            End Get
        End Property

        ''' <summary>
        ''' The typed public overload; the Object overload below can be reached only through an
        ''' IList reference.
        ''' </summary>
        Public Overloads Function Add(ByVal column As SQLSchemaColumn) As Integer
            CheckSchemaLoaded()
            Return maylColumn.Add(column)
        End Function

        Private Overloads Function Add(ByVal value As Object) As Integer Implements System.Collections.IList.Add
            CheckSchemaLoaded()
            Return maylColumn.Add(value)
        End Function

        Public Sub Clear() Implements System.Collections.IList.Clear
            Me.CheckSchemaLoaded()
            maylColumn.Clear()
        End Sub

        Public Function Contains(ByVal value As Object) As Boolean Implements System.Collections.IList.Contains
            Me.CheckSchemaLoaded()
            Return maylColumn.Contains(value)
        End Function

        Public Function IndexOf(ByVal value As Object) As Integer Implements System.Collections.IList.IndexOf
            Me.CheckSchemaLoaded()
            Return maylColumn.IndexOf(value)
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal value As Object) Implements System.Collections.IList.Insert
            Me.CheckSchemaLoaded()
            maylColumn.Insert(index, value)
        End Sub

        Public ReadOnly Property IsFixedSize() As Boolean Implements System.Collections.IList.IsFixedSize
            Get
                Me.CheckSchemaLoaded()
                Return maylColumn.IsFixedSize
            End Get
        End Property

        Public ReadOnly Property IsReadOnly() As Boolean Implements System.Collections.IList.IsReadOnly
            Get
                Me.CheckSchemaLoaded()
                Return maylColumn.IsReadOnly
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws from the ArrayList for both get and set.
        ''' </summary>
        Public Default Property Item(ByVal index As Integer) As Object Implements System.Collections.IList.Item
            Get
                Me.CheckSchemaLoaded()
                Return maylColumn.Item(index)
            End Get
            Set(ByVal Value As Object)
                Me.CheckSchemaLoaded()
                maylColumn.Item(index) = Value
            End Set
        End Property

        Public Sub Remove(ByVal value As Object) Implements System.Collections.IList.Remove
            Me.CheckSchemaLoaded()
            maylColumn.Remove(value)
        End Sub

        Public Sub RemoveAt(ByVal index As Integer) Implements System.Collections.IList.RemoveAt
            Me.CheckSchemaLoaded()
            maylColumn.RemoveAt(index)
        End Sub

#End Region

    End Class

End Namespace
