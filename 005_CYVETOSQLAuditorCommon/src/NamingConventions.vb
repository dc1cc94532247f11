Imports System.Data.OleDb

''' <summary>
''' The naming-convention prefix rows of the local data file (tblOptionNamingConventions), one
''' per object kind, keyed by PrefixID. They are read on first use; Reload reads them again after
''' the options are saved. A kind with no row or an empty prefix has no convention.
''' </summary>
Public Class NamingConventions

    ''' <summary>
    ''' This is Nothing until the first lookup or Reload. Every property reads this one shared
    ''' table, so a Reload changes what all later lookups see.
    ''' </summary>
    Private Shared m_table As NamingConventionsDataSet.tblOptionNamingConventionsDataTable

    ''' <summary>
    ''' The field is replaced only after Fill succeeds, so a failed read leaves the previous rows in
    ''' place. The adapter opens and closes its own connection during Fill.
    ''' </summary>
    Public Shared Sub Reload()
        Dim ds As New NamingConventionsDataSet
        Using da As New OleDbDataAdapter("select * from tblOptionNamingConventions", Configuration.CnnStrAccessAuditorData)
            da.Fill(ds.tblOptionNamingConventions)
        End Using
        m_table = ds.tblOptionNamingConventions
    End Sub

    Private Shared Function GetRow(ByVal prefixID As String) As NamingConventionsDataSet.tblOptionNamingConventionsRow
        ' The table is loaded lazily. If Reload throws, m_table stays Nothing and the next lookup
        ' tries again.
        If m_table Is Nothing Then Reload()
        ' The rows are scanned in order on each call with a case-insensitive match, so "tbl" finds
        ' "TBL". With duplicate PrefixIDs the first row wins, and no match returns Nothing.
        For Each row As NamingConventionsDataSet.tblOptionNamingConventionsRow In m_table.Rows
            If String.Compare(row.PrefixID, prefixID, True) = 0 Then Return row
        Next
        Return Nothing
    End Function

    Private Shared Function IsEmptyPrefix(ByVal row As NamingConventionsDataSet.tblOptionNamingConventionsRow) As Boolean
        ' The OrElse order matters: a typed row's PrefixValue throws on DBNull, so the null checks
        ' must come first. A prefix of only spaces also counts as empty.
        Return row Is Nothing OrElse row.IsPrefixValueNull OrElse row.PrefixValue.Trim = String.Empty
    End Function

    ''' <summary>
    ''' Each row property does a fresh scan and returns Nothing when no row has its key, so callers
    ''' must check before reading fields.
    ''' </summary>
    Public Shared ReadOnly Property TableRow() As NamingConventionsDataSet.tblOptionNamingConventionsRow
        Get
            Return GetRow("TBL")
        End Get
    End Property

    Public Shared ReadOnly Property ViewRow() As NamingConventionsDataSet.tblOptionNamingConventionsRow
        Get
            Return GetRow("VW")
        End Get
    End Property

    Public Shared ReadOnly Property StoredProcedureRow() As NamingConventionsDataSet.tblOptionNamingConventionsRow
        Get
            Return GetRow("SP")
        End Get
    End Property

    Public Shared ReadOnly Property TriggerRow() As NamingConventionsDataSet.tblOptionNamingConventionsRow
        Get
            Return GetRow("TRG")
        End Get
    End Property

    ''' <summary>
    ''' Clustered and nonclustered primary keys have separate keys, PKC and PKNC, so each can carry
    ''' its own prefix.
    ''' </summary>
    Public Shared ReadOnly Property ClusteredPrimaryKeyRow() As NamingConventionsDataSet.tblOptionNamingConventionsRow
        Get
            Return GetRow("PKC")
        End Get
    End Property

    Public Shared ReadOnly Property NonClusteredPrimaryKeyRow() As NamingConventionsDataSet.tblOptionNamingConventionsRow
        Get
            Return GetRow("PKNC")
        End Get
    End Property

    ''' <summary>
    ''' There are four index keys, one for each combination of clustered and unique: IXCU, IXC,
    ''' IXNCU and IXNC.
    ''' </summary>
    Public Shared ReadOnly Property ClusteredUniqueIndexRow() As NamingConventionsDataSet.tblOptionNamingConventionsRow
        Get
            Return GetRow("IXCU")
        End Get
    End Property

    Public Shared ReadOnly Property ClusteredNonUniqueIndexRow() As NamingConventionsDataSet.tblOptionNamingConventionsRow
        Get
            Return GetRow("IXC")
        End Get
    End Property

    Public Shared ReadOnly Property NonClusteredUniqueIndexRow() As NamingConventionsDataSet.tblOptionNamingConventionsRow
        Get
            Return GetRow("IXNCU")
        End Get
    End Property

    Public Shared ReadOnly Property NonClusteredIndexRow() As NamingConventionsDataSet.tblOptionNamingConventionsRow
        Get
            Return GetRow("IXNC")
        End Get
    End Property

    ''' <summary>
    ''' This is True also when no TBL row exists, so a missing row and a blank prefix count the
    ''' same.
    ''' </summary>
    Public Shared ReadOnly Property IsEmptyPrefixTable() As Boolean
        Get
            Return IsEmptyPrefix(TableRow)
        End Get
    End Property

    Public Shared ReadOnly Property IsEmptyPrefixView() As Boolean
        Get
            Return IsEmptyPrefix(ViewRow)
        End Get
    End Property

    Public Shared ReadOnly Property IsEmptyPrefixStoredProcedure() As Boolean
        Get
            Return IsEmptyPrefix(StoredProcedureRow)
        End Get
    End Property

    Public Shared ReadOnly Property IsEmptyPrefixTrigger() As Boolean
        Get
            Return IsEmptyPrefix(TriggerRow)
        End Get
    End Property

End Class
