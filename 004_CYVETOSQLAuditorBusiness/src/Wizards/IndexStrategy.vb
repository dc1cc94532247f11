' Base for the index wizards. It holds the text each wizard step shows, the filter settings for
' the table list, and the table currently being worked on. GetTableList and GetColumnList are left
' to subclasses, which fill a DataTable passed ByRef. Subclasses set the text in their
' constructors through the indexed properties.
Imports System.Data

Namespace Wizards
    Public MustInherit Class IndexStrategy

        ''' <summary>
        ''' VB array sizes give the upper index, so Title and Description accept 0 to 3 and Note
        ''' accepts 0 to 2; any other index throws IndexOutOfRangeException.
        ''' </summary>
        Private m_strTitle(3) As String
        Private m_strDescription(3) As String
        Private m_strNote(2) As String
        Private m_strShowTablesMissingText As String
        Private m_strColumnToFilterHeader As String
        Private m_strColumnToFilter As String
        Private m_strTableListRowFilter As String
        ''' <summary>
        ''' These start as an empty string and 0 and change only when callers set CurrentTableName
        ''' and RecordsCountOfCurrentTable.
        ''' </summary>
        Private m_currentTableName As String = String.Empty
        Private m_recordsCountOfCurrectTable As Integer = 0

        ''' <summary>
        ''' Because Title is the Default property, Me(n) inside subclasses and obj(n) in callers
        ''' both reach it.
        ''' </summary>
        Default Public Shadows Property Title(ByVal intIndex As Integer) As String
            Get
                Return Me.m_strTitle(intIndex)
            End Get
            Set(ByVal Value As String)
                m_strTitle(intIndex) = Value
            End Set
        End Property

        Public Shadows Property Description(ByVal intIndex As Integer) As String
            Get
                Return Me.m_strDescription(intIndex)
            End Get
            Set(ByVal Value As String)
                m_strDescription(intIndex) = Value
            End Set
        End Property

        Public Shadows Property Note(ByVal intIndex As Integer) As String
            Get
                Return Me.m_strNote(intIndex)
            End Get
            Set(ByVal Value As String)
                m_strNote(intIndex) = Value
            End Set
        End Property

        Public Property ShowTablesMissingText() As String
            Get
                Return Me.m_strShowTablesMissingText
            End Get
            Set(ByVal Value As String)
                m_strShowTablesMissingText = Value
            End Set
        End Property

        Public Property ColumnToFilterHeader() As String
            Get
                Return Me.m_strColumnToFilterHeader
            End Get
            Set(ByVal Value As String)
                m_strColumnToFilterHeader = Value
            End Set
        End Property

        Public Property ColumnToFilter() As String
            Get
                Return Me.m_strColumnToFilter
            End Get
            Set(ByVal Value As String)
                m_strColumnToFilter = Value
            End Set
        End Property

        ''' <summary>
        ''' Holds a filter expression such as HasClusteredIndex='No' for callers to apply to the
        ''' table list; nothing here checks its syntax.
        ''' </summary>
        Public Property TableListRowFilter() As String
            Get
                Return Me.m_strTableListRowFilter
            End Get
            Set(ByVal Value As String)
                m_strTableListRowFilter = Value
            End Set
        End Property

        Public Property CurrentTableName() As String
            Get
                Return Me.m_currentTableName
            End Get
            Set(ByVal Value As String)
                Me.m_currentTableName = Value
            End Set
        End Property

        Public Property RecordsCountOfCurrentTable() As Integer
            Get
                Return Me.m_recordsCountOfCurrectTable
            End Get
            Set(ByVal Value As Integer)
                Me.m_recordsCountOfCurrectTable = Value
            End Set
        End Property
        ''' <summary>
        ''' ByRef lets an override replace the caller's DataTable outright, as both the clustered
        ''' and primary-key strategies do.
        ''' </summary>
        Public MustOverride Sub GetTableList(ByRef tableList As DataTable)

        Public MustOverride Sub GetColumnList(ByRef columnList As DataTable, ByVal strTableName As String)

    End Class
End Namespace
