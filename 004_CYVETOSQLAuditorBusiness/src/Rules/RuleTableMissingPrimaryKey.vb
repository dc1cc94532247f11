' Checks every table in the current database for a primary key, and builds the T-SQL that creates
' or replaces one. ReportGenerate writes one report row per table that has no key, using
' clsLocalDataHandling.ModifyDataInAccessDB. The ScriptGenerate overload takes a table name, a
' column name and a settings Hashtable with the keys FileGroup, FillFactor and IsClustered, and
' writes drop and create statements in dependency order. ScriptHasBeenRun marks the table schema
' as stale, so IsRefreshRequired returns True until the schema is current again.
Option Compare Text
Option Explicit On 
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.Framework.Data
Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules
Public Class RuleTableMissingPrimaryKey
    Inherits SQLAuditorRuleBase

#Region "Report Generate"

    ''' <summary>
    ''' A table is flagged only when none of its indexes has IsPrimaryKey set, so a table with no
    ''' indexes at all is also reported. Before the name and summary go into the INSERT literal,
    ''' their single quotes are doubled: a table named O'Neil is written as 'O''Neil'.
    ''' </summary>
    Public Overrides Function ReportGenerate() As ReportGenerateResult
        Dim db As SQLSchemaDatabase = SQLServerCurr.Databases.Current
        Dim bMissingPrimaryKey As Boolean
        Dim strSQL As String
        Dim strSummary As String
        Dim oTable As SQLSchemaTable
        Dim oIndex As SQLSchemaIndex
        For Each oTable In db.Tables
            ' Each table starts out assumed to have no key, and Exit For stops the search at the
            ' first primary-key index found.
            bMissingPrimaryKey = True
            For Each oIndex In oTable.Indexes
                If oIndex.IsPrimaryKey Then
                    bMissingPrimaryKey = False
                    Exit For
                End If
            Next
            If bMissingPrimaryKey Then
                strSummary = "Table: [" & oTable.Name & "] does not have Primary Key"
                strSQL = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) VALUES (" & _
                        oTable.ID & ",'" & oTable.Name.Replace("'", "''") & "'," & CategoryID.ToString & ", '" & _
                        strSummary.Replace("'", "''") & "','" & strRuleID & "')"
                clsLocalDataHandling.ModifyDataInAccessDB(strSQL, CommandType.Text)
            End If
        Next
    End Function

#End Region

#Region " Script Generate "

    ''' <summary>
    ''' This override takes no table or column, so it only emits a comment pointing to the wizard.
    ''' </summary>
    Public Overrides Function ScriptGenerate() As String
        ''''This method should never be called for this rule.
        Dim script As SQLScript = GetSQLScriptBuilder()
        script.AppendComment("Use Clustered Index Wizard to generate script")
        Return script.ToString
    End Function

    ''' <summary>
    ''' The SQLSchemaTable here is built on the auditor data connection string, and only its Owner
    ''' is copied from the current database's table of the same name. Indexing
    ''' Tables.Item(strTableName) and Columns(strColumnName) assumes both names exist.
    ''' </summary>
    Public Overloads Function ScriptGenerate(ByVal strTableName As String, ByVal strColumnName As String, ByVal hshIndexSettings As Hashtable) As String
        Dim script As SQLScript = GetSQLScriptBuilder()
        Dim strColumnDatatype As String

        Dim oNewIndex As New SQLSchemaIndex(CYVETOGeneral.gstrCnnStrAccessAuditorData)
        Dim oCusteredIndex As SQLSchemaIndex
        Dim oExistPrimaryIndex As SQLSchemaIndex
        Dim oRelationship As SQLSchemaRelation

        script.AppendHeader(Me.RuleTitle, Me.ScriptActionDescription, Nothing, True)

        Dim oTable As New SQLSchemaTable(CYVETOGeneral.gstrCnnStrAccessAuditorData)
        oTable.Name = strTableName
        oTable.Owner = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables.Item(strTableName).Owner

        Dim oColumn As SQLSchemaColumn
        oColumn = oTable.Columns(strColumnName)

        script.AppendComment("Table [" & oTable.Name & "], Column: [" & oColumn.Name & "]")

        'Loop through the indexes looking for the Clustered and exisitng primary key indexes
        Dim oTmpIndex As SQLSchemaIndex
        ' Both loops keep the last matching index, so the code assumes at most one clustered index
        ' and one primary key per table.
        For Each oTmpIndex In oTable.Indexes
            If oTmpIndex.IsClustered Then
                oCusteredIndex = oTmpIndex
            End If
            If oTmpIndex.IsPrimaryKey Then
                oExistPrimaryIndex = oTmpIndex
            End If
        Next

        'Setup new primary key
        With oNewIndex
            .FileGroup = Convert.ToString(hshIndexSettings.Item("FileGroup"))
            ' An InvalidCastException during conversion falls back to a FillFactor of 0. A missing
            ' key also converts to 0.
            Try
                .FillFactor = Convert.ToInt32(hshIndexSettings.Item("FillFactor"))
            Catch ex As InvalidCastException
                .FillFactor = 0
            End Try
            .IsPrimaryKey = True
            .IsUniqueConstraint = True
            .IsIgnoreDuplicates = False
            .IsNoRecompute = False
            .IsOnComputed = False
            .IsPadded = False
            ' A missing IsClustered key converts to False, which makes the key nonclustered. The
            ' name is the prefix followed by table_column, so table Orders and column OrderID give
            ' "<prefix>Orders_OrderID".
            If Convert.ToBoolean(hshIndexSettings.Item("IsClustered")) Then
                .IsClustered = True
                .Name = NamingConventions.ClusteredPrimaryKeyRow.PrefixValue
            Else
                .IsClustered = False
                .Name = NamingConventions.NonClusteredPrimaryKeyRow.PrefixValue
            End If
            .Name &= oTable.Name & "_" & oColumn.Name
            .ObjectName = oTable.Name
            .ObjectOwner = oTable.Owner
            .ColumnName = oColumn.Name
            ' The column list is loaded by filtering schemaColumns on both the table name and the
            ' column name, so the new key covers exactly that one column.
            .Columns = New SQLSchemaColumnList(CYVETOGeneral.gstrCnnStrAccessAuditorData, "SELECT * FROM [schemaColumns] WHERE [ObjectName]='" & strTableName.Replace("'", "''") & "' AND [Name]='" & strColumnName.Replace("'", "''") & "'")
        End With

        ' When there is no key yet, any clustered index is dropped first, but only if the new key
        ' is clustered, because a table holds only one clustered index. Then every other index on
        ' the column is dropped. A clustered index on the column is skipped by the reference check
        ' even when the new key is nonclustered, so it stays in place.
        If oExistPrimaryIndex Is Nothing Then 'Create Primary Key
            If oNewIndex.IsClustered And Not oCusteredIndex Is Nothing Then
                script.AppendComment("Remove existing Clustered Index as tables can have only one Clustered Index")
                script.Append(oCusteredIndex.Script(SQLScriptType.Drop))
            End If
            If oColumn.Indexes.Count > 0 Then
                script.AppendComment("Removing existing indexes from column [" & oColumn.Name & "]")
                Dim oCurrentIndex As SQLSchemaIndex
                For Each oCurrentIndex In oColumn.Indexes
                    If oCurrentIndex Is oCusteredIndex Then
                        'Skip this index because it should have already been dropped.
                    Else
                        script.Append(oCurrentIndex.Script(SQLScriptType.Drop))
                    End If
                Next
            End If
            script.AppendComment("Create Primary Key")
            script.AppendPrintStatement("Create Primary Key")
            script.AppendNewLine()
            script.Append(oNewIndex.Script(SQLScriptType.Create))
        Else 'Rename Primary Key
            ' An existing key is replaced rather than renamed. Foreign-key relations on both sides
            ' are dropped first, because they would block dropping the old key.
            If oTable.ChildRelations.Count > 0 Or oTable.ParentRelations.Count > 0 Then
                'There is at least one relationship so remove them
                script.AppendComment("Removing Relationships")
                script.AppendPrintStatement("Removing Relationships")
                script.AppendNewLine()
                For Each oRelationship In oTable.ParentRelations
                    script.Append(oRelationship.Script(SQLScriptType.Drop))
                Next
                For Each oRelationship In oTable.ChildRelations
                    script.Append(oRelationship.Script(SQLScriptType.Drop))
                Next
            End If
            script.AppendComment("Dropping old Primary Key")
            script.AppendPrintStatement("Dropping old Primary Key")
            script.AppendNewLine()
            script.Append(oExistPrimaryIndex.Script(SQLScriptType.Drop))

            If oNewIndex.IsClustered Then
                ' The clustered index is dropped only when it is a different index from the old
                ' key, which is compared by name. If it were the old key, it would already have
                ' been dropped above.
                If oCusteredIndex IsNot Nothing AndAlso oExistPrimaryIndex.Name <> oCusteredIndex.Name Then
                    script.AppendComment("Remove existing Clustered Index as tables can have only one Clustered Index")
                    script.AppendPrintStatement("Remove existing Clustered Index [" & oCusteredIndex.Name & "]")
                    script.AppendNewLine()
                    script.Append(oCusteredIndex.Script(SQLScriptType.Drop))
                End If
            End If
            script.AppendComment("Create Primary Key")
            script.AppendPrintStatement("Create Primary Key")
            script.AppendNewLine()
            script.Append(oNewIndex.Script(SQLScriptType.Create))

            ' Relations are recreated only when the new key is on the same column and table as the
            ' old one, and they skip the data check. Otherwise the relations dropped above stay
            ' dropped.
            If oExistPrimaryIndex.ColumnName = oNewIndex.ColumnName And _
                    oExistPrimaryIndex.ObjectName = oNewIndex.ObjectName Then
                'Recreate Relationships if the new primary key column is the same as the old primary key column
                If oTable.ChildRelations.Count > 0 Or oTable.ParentRelations.Count > 0 Then
                    'There is at least one realationship so create them
                    script.AppendComment("Recreating Relationships")
                    script.AppendPrintStatement("Recreating Relationships")
                    script.AppendNewLine()
                    For Each oRelationship In oTable.ChildRelations
                        script.Append(oRelationship.Script(SQLScriptType.Create, SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate))
                    Next
                    For Each oRelationship In oTable.ParentRelations
                        script.Append(oRelationship.Script(SQLScriptType.Create, SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate))
                    Next
                End If
            End If
        End If

        'Script footer
        script.AppendFooter()
        Return script.ToString
    End Function

#End Region

    ''' <summary>
    ''' Always returns False, so no wizard starts from here.
    ''' </summary>
    Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Clearing the tables' IsSchemaCurrent flag makes IsRefreshRequired return True on its next
    ''' call.
    ''' </summary>
    Public Overrides Sub ScriptHasBeenRun()
        Dim db As SQLSchemaDatabase = SQLServerCurr.Databases.Current
        db.Tables.IsSchemaCurrent = False
    End Sub

    Public Overrides Function IsRefreshRequired() As Boolean
        Dim db As SQLSchemaDatabase = SQLServerCurr.Databases.Current
        ' A refresh is required unless the database and its tables are both marked current.
        Return Not (db.IsSchemaCurrent AndAlso db.Tables.IsSchemaCurrent)
    End Function


    Public Overrides ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property WizardDescription() As String
        Get
            Return "Clustered Index Wizard"
        End Get
    End Property


End Class
End Namespace
