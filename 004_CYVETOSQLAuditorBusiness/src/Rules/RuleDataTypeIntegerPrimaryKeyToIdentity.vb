' Reports int and bigint primary key columns that are not identity columns, one report row per
' column, by walking each table and column of the current database schema held in SQLServerCurr.
' The rule generates no script, offers no wizard and is disabled in unregistered versions.
' IsRefreshRequired and ScriptHasBeenRun share that schema's IsSchemaCurrent flags, so after a
' script runs the next refresh check returns True.
Option Compare Text

Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Common


Namespace Rules
   
    ''' <summary> 
    ''' If  integer primary Key, recommend making it an indentity, otherwise transaction rates may be diminished. 
    ''' </summary>

    Public Class RuleDataTypeIntegerPrimaryKeyToIdentity
        Inherits SQLAuditorRuleBase

        ''' <summary>
        ''' Member names are spelled as SQL Server type names so that ToString yields the text
        ''' compared against a column's Datatype.
        ''' </summary>
        Enum IntegerType
            tinyint
            smallint
            int
            bigint
        End Enum

        ''' <summary>
        ''' False, so ScriptGenerate below only defers to the base implementation.
        ''' </summary>
        Public Overrides ReadOnly Property CanGenerateScript() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides Function ReportGenerate() As ReportGenerateResult

            Dim curDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current
            Dim curTable As SQLSchemaTable
            Dim curColumn As SQLSchemaColumn
            Dim Summary As String


            For Each curTable In curDatabase.Tables
                For Each curColumn In curTable.Columns

                    ' Option Compare Text makes these comparisons case-insensitive, so a Datatype
                    ' of "INT" matches as well as "int"; tinyint and smallint columns are not
                    ' tested here.
                    If curColumn.Datatype = IntegerType.bigint.ToString() Or curColumn.Datatype = IntegerType.int.ToString() Then
                        Summary = String.Format("Primary Key Column [{0}] is not Identity", curColumn.Name)
                        ' A column is reported only when both hold, for example IsKey True and
                        ' IsIdentity False; an identity key or an int column that is not a key
                        ' adds no row.
                        If curColumn.IsKey And Not curColumn.IsIdentity Then
                            ' The table's numeric ID is passed as text, together with the table
                            ' name and the summary naming the column.
                            InsertReportRow(CStr(curTable.ID), curTable.Name, Summary)
                        End If
                    End If

                Next
            Next

        End Function

        Public Overrides Function ScriptGenerate() As String
            Return MyBase.ScriptGenerate()
        End Function

        ''' <summary>
        ''' Refresh follows the database, table and stored-procedure schema state; ScriptHasBeenRun
        ''' marks the stored-procedure schema stale.
        ''' </summary>
        Public Overrides Function IsRefreshRequired() As Boolean
            Dim curDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current()

            ' Any one stale flag among the database, its tables and its stored procedures forces a
            ' refresh.
            If curDatabase.IsSchemaCurrent AndAlso _
                    curDatabase.Tables.IsSchemaCurrent AndAlso _
                    curDatabase.StoredProcedures.IsSchemaCurrent Then
                Return False
            Else
                Return True
            End If
        End Function

        Public Overrides Sub ScriptHasBeenRun()
            Dim curDatabase As SQLSchemaDatabase = SQLServerCurr.Databases.Current()

            curDatabase.StoredProcedures.IsSchemaCurrent = False
        End Sub

        ''' <summary>
        ''' No wizard is offered for this rule.
        ''' </summary>
        Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
            Return False
        End Function
    End Class
End Namespace
