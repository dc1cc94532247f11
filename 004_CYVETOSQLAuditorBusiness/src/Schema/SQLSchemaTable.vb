' Represents one table from the schema source together with its columns, indexes, constraints and
' the relations in which it is parent or child. The table list sets the scalar fields and
' ParentDatabase through the setters. LoadSchema then builds each child list from this table's
' name, so Name must be set before anything triggers the load. Every getter except ParentDatabase
' calls CheckSchemaLoaded first.
#Region " SQL Constants "

Option Strict On
Option Explicit On 

#End Region

#Region " Imports "

Imports System.Data.SqlDbType

#End Region


Namespace Schema

    Public Class SQLSchemaTable : Inherits SQLSchemaObjectBase

#Region " Class Member Declarations "

        ''' <summary>
        ''' This class never sets it: the table list copies its own ParentDatabase into each table.
        ''' Its getter skips CheckSchemaLoaded, so reading it never starts a load.
        ''' </summary>
        Protected mParentDatabase As SQLSchemaDatabase
        Protected mColumnList As SQLSchemaColumnList
        Protected mIndexList As SQLSchemaIndexList
        Protected mConstraintList As SQLSchemaConstraintList
        Protected mRelationChildList As SQLSchemaRelationList
        Protected mRelationParentList As SQLSchemaRelationList

        Protected mstrName As String
        Protected mdteCreateDate As Date
        Protected mintDataSpaceUsed As Integer
        Protected mintID As Integer
        Protected mstrOwner As String
        Protected mintRows As Integer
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

        Public ReadOnly Property Columns() As SQLSchemaColumnList
            Get
                CheckSchemaLoaded()
                Return mColumnList
            End Get
        End Property

        Public ReadOnly Property Indexes() As SQLSchemaIndexList
            Get
                CheckSchemaLoaded()
                Return mIndexList
            End Get
        End Property

        Public ReadOnly Property Constraints() As SQLSchemaConstraintList
            Get
                CheckSchemaLoaded()
                Return mConstraintList
            End Get
        End Property

        Public ReadOnly Property ChildRelations() As SQLSchemaRelationList
            Get
                CheckSchemaLoaded()
                Return mRelationChildList
            End Get
        End Property

        Public ReadOnly Property ParentRelations() As SQLSchemaRelationList
            Get
                CheckSchemaLoaded()
                Return mRelationParentList
            End Get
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

        Public Property DataSpaceUsed() As Integer
            Get
                CheckSchemaLoaded()
                Return mintDataSpaceUsed
            End Get
            Set(ByVal Value As Integer)
                mintDataSpaceUsed = Value
            End Set
        End Property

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
        ''' The list fills this from the source's Rows column.
        ''' </summary>
        Public Property RowCount() As Integer
            Get
                CheckSchemaLoaded()
                Return mintRows
            End Get
            Set(ByVal Value As Integer)
                mintRows = Value
            End Set
        End Property

        Public WriteOnly Property SQLScript() As String
            Set(ByVal Value As String)
                ' Trim plus one NewLine leaves exactly one trailing line break. There is no
                ' getter, so this class stores the script but does not expose it.
                mstrSQLScript = Value.Trim & System.Environment.NewLine
            End Set
        End Property

#End Region

#Region " Class Functions "

        ''' <summary>
        ''' This reads the field mstrName, not the Name property, whose getter goes through
        ''' CheckSchemaLoaded.
        ''' </summary>
        Protected Overrides Function LoadSchema() As Boolean
            ' Load the table, column, constraint and index properties
            mColumnList = New SQLSchemaColumnList(mstrSchemaSourceConnectionString, _
                "SELECT * FROM [schemaColumns] WHERE [ObjectName]='" & Replace(mstrName, "'", "''") & "' ORDER BY [Name]")
            ' The column query is assembled as text, with quotes in the name doubled so the
            ' literal stays intact: a table named Order's becomes 'Order''s'. The columns come
            ' back ordered by name, and ParentTable links the column list back to this table.
            mColumnList.ParentTable = Me 'now it has a parent

            ' The index and constraint lists receive the unescaped name rather than a query.
            mIndexList = New SQLSchemaIndexList(mstrSchemaSourceConnectionString, mstrName)
            mConstraintList = New SQLSchemaConstraintList(mstrSchemaSourceConnectionString, mstrName)

            ' Load the relation information
            mRelationParentList = New SQLSchemaRelationList(mstrSchemaSourceConnectionString, _
                                SQLSchemaRelationType.ParentRelations, mstrName)
            ' The two relation lists are built with the same name and differ only in the relation
            ' type passed.
            mRelationChildList = New SQLSchemaRelationList(mstrSchemaSourceConnectionString, _
                                SQLSchemaRelationType.ChildRelations, mstrName)

            ' Each load assigns new child lists, so references taken before a reload still point
            ' to the old lists.
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True
        End Function

#End Region

    End Class

End Namespace
