' Flags clustered-index candidate columns for the index wizard. The constructor fills the
' inherited title, description and note slots and the table-list filter settings. GetTableList
' takes the current database's table list. GetColumnList marks each candidate column row with its
' unique percentage and an IsCandidate flag. A column counts when that percentage falls inside the
' inclusive range from ClusteredExcandidateMin to ClusteredExcandidateMax, which is 10 to 40
' unless changed before GetColumnList runs.
Imports System.Data
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Common

Namespace Wizards

    Public Class ClusteredIndexStrategy
        Inherits IndexStrategy

        ''' <summary>
        ''' Inclusive bounds on the unique percentage. The setters do no checking, so a minimum
        ''' above the maximum leaves every column unflagged.
        ''' </summary>
        Private _clusteredExcandidateMin As Integer = 10
        Private _clusteredExcandidateMax As Integer = 40


        Public Property ClusteredExcandidateMin() As Integer
            Get
                Return Me._clusteredExcandidateMin
            End Get
            Set(ByVal Value As Integer)
                Me._clusteredExcandidateMin = Value
            End Set
        End Property

        Public Property ClusteredExcandidateMax() As Integer
            Get
                Return Me._clusteredExcandidateMax
            End Get
            Set(ByVal Value As Integer)
                Me._clusteredExcandidateMax = Value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
            ' Me(n) goes through the inherited default Title property, filling title slots 0 to 2
            ' to match Description 0 to 2.
            Me(0) = "Clustered Index"
            Me(1) = "Clustered Index Columns"
            Me(2) = "Clustered Index"

            Description(0) = "Select tables to generate Clustered Index script"
            ' {0} stays in the text as a String.Format placeholder for a caller to fill.
            Description(1) = "Select a Column from the '{0}' table on which to generate Clustered Index"
            Description(2) = "Run the script in Query Analyzer to create clustered index on the table"

            Me.Note(0) = "The aim of this assistant is to show you the tables that don't have Clustered indexes and give you some recommendations on possible appropriate clustered indexes. Basically, " & _
                        Environment.NewLine & "1) Every table should have a clustered index;" & _
                        Environment.NewLine & "2) The clustered index should be a unique clustered index where possible;" & _
                        Environment.NewLine & "3) The clustered index should be on a single column where possible;" & _
                        Environment.NewLine & "Disclaimer : The 'candidate' columns are our 'best bets' columns for creating a clustered index. There are really no hard and fast rules on clustered indexes, if you have a database administrator, take his advice as he understands your data, better than a tool ever can. " & _
                        Environment.NewLine & "Note: Only fields that can have indices created are displayed. Fields with a datatype of bit, text, ntext and image are not displayed."
            Me.Note(1) = ""

            ShowTablesMissingText = "Tables without Clustered Index"
            ColumnToFilterHeader = "Has Clustered Index"
            ColumnToFilter = "HasClusteredIndex"
            TableListRowFilter = "HasClusteredIndex='No'"

        End Sub


        Public Overrides Sub GetTableList(ByRef tableList As DataTable)
            tableList = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables.GetTables()
        End Sub

        Public Overrides Sub GetColumnList(ByRef columnList As DataTable, ByVal strTableName As String)

            Dim dr As DataRow
            Dim oTable As SQLSchemaTable = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables(strTableName)
            oTable.Columns.TableNameOwner = oTable.Name
            columnList = oTable.Columns.GetClusteredIndexCandidateColumns

            Dim recCount As Integer
            Dim uniqueCount As Integer
            Dim uniquePercentage As Integer

            For Each dr In columnList.Rows
                recCount = CYVETO.SQLAuditor.Common.IntegerHelper.Parse(dr("RecCount"))
                uniqueCount = CYVETO.SQLAuditor.Common.IntegerHelper.Parse(dr("UniqueCount"))

                ' A table with no rows is given 100%, which is above the default maximum of 40, so
                ' its columns are not candidates unless the range is widened.
                If recCount = 0 Then
                    uniquePercentage = 100
                Else
                    ' The division is floating point and CInt rounds to the nearest integer, with
                    ' halves going to even. For example, 25 unique values in 80 rows gives 31.25,
                    ' stored as 31 and flagged under the default 10 to 40 range, while 60 in 80
                    ' gives 75 and is not flagged.
                    uniquePercentage = CInt((uniqueCount / recCount) * 100)
                End If

                If (uniquePercentage >= Me._clusteredExcandidateMin _
                  And uniquePercentage <= Me._clusteredExcandidateMax) Then
                    dr("IsCandidate") = True
                Else
                    dr("IsCandidate") = False
                End If
                ' The percentage and flag are written into the rows of the DataTable handed back
                ' through columnList, so the caller sees them there.
                dr("UniquePercentage") = uniquePercentage

            Next

        End Sub


    End Class

End Namespace
