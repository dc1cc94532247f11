' Primary-key version of the index wizard. The constructor sets its texts and the HasPrimaryKey
' filter. GetColumnList reads the same candidate columns as the clustered strategy but flags a
' column only when its rounded unique percentage is exactly 100.
Imports System.Data
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Common

Namespace Wizards

    Public Class PrimaryKeyStrategy
        Inherits IndexStrategy

        Public Sub New()
            MyBase.New()
            Me(0) = "Primary Key"
            Me(1) = "Primary Key Columns"
            Me(2) = "Primary Key"

            Description(0) = "Select tables to generate Primary Key script"
            Description(1) = "Select a Column from the '{0}' table on which to generate Primary Key"
            Description(2) = "Run the script in Query Analyzer to create Primary Key on the table"

            Note(0) = "The aim of this assistant is to show you the tables that don't have Primary Key and give you some recommendations on possible appropriate primary keys. "
            Note(1) = "Note: Primary Key should be on an appropriate field. Column 'Is Candidate' is checked, if 'Unique %' column is 100%"

            ShowTablesMissingText = "Tables without Primary Key"
            ColumnToFilterHeader = "Has Primary Key"
            ColumnToFilter = "HasPrimaryKey"
            TableListRowFilter = "HasPrimaryKey='No'"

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
                recCount = CYVETO.SQLAuditor.Common.IntegerHelper.Parse(dr("RecCount"), 0)
                uniqueCount = CYVETO.SQLAuditor.Common.IntegerHelper.Parse(dr("UniqueCount"), 0)

                ' An empty table counts as 100% unique, so every listed column of it is flagged.
                If recCount = 0 Then
                    uniquePercentage = 100
                Else
                    uniquePercentage = CInt((uniqueCount / recCount) * 100)
                End If
                ' CInt rounds to the nearest integer, with halves going to even, so any ratio from
                ' 99.5% up reaches 100. For example, 995 unique values in 1000 rows gives 99.5,
                ' which becomes 100 and is flagged, while 994 gives 99.4, which becomes 99 and is
                ' not flagged.
                If uniquePercentage = 100 Then
                    dr("IsCandidate") = True
                Else
                    dr("IsCandidate") = False
                End If
                ' Stored in the row of the returned DataTable so the caller can show it beside
                ' IsCandidate.
                dr("UniquePercentage") = uniquePercentage
            Next

        End Sub

    End Class

End Namespace
