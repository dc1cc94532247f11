' Audits every table of the current database for a clustered index and builds the T-SQL that gives
' a chosen column one. ReportGenerate walks the loaded schema and writes a row into the local
' report store for each table without a clustered index. The parameterless ScriptGenerate only
' points to the wizard. The overload that takes a table, a column and a settings Hashtable does
' the real scripting: it loads the table's indexes, builds the new index from the settings, then
' picks which drops and creates to emit from the primary-key flags. After such a script runs,
' ScriptHasBeenRun marks the table schema stale, and IsRefreshRequired then reports that a reload
' is needed.
Option Compare Text

Imports CYVETO.SQLAuditor.Business.Schema

Namespace Rules
Public Class RuleTableMissingClusteredIndex
    Inherits SQLAuditorRuleBase


    'Don't change the following method
#Region " Core helper Methods - DO NOT CHANGE "
    ''' <summary>
    ''' Scans each table's indexes and stops at the first clustered one, so a table is reported only
    ''' when none is found. The flag starts True for each table and is cleared on a clustered hit,
    ''' so True at the end means the table lacks one.
    ''' </summary>
    Public Overloads Overrides Function ReportGenerate() As CYVETO.SQLAuditor.Common.ReportGenerateResult

        Dim tableCurr As SQLSchemaTable
        Dim blnHasClusteredIndex As Boolean
        Dim strReturnMessage As String
        Dim indexCurr As SQLSchemaIndex

        For Each tableCurr In CYVETOGeneral.SQLServerCurr.Databases.Current.Tables
            blnHasClusteredIndex = True
            For Each indexCurr In tableCurr.Indexes
                If indexCurr.IsClustered = True Then
                    blnHasClusteredIndex = False
                    Exit For
                End If
            Next

            If blnHasClusteredIndex = True Then
                strReturnMessage = "Table: [" & tableCurr.Name & "] does not have Clustered Index"
                ' ObjectID and CategoryID are spliced in unquoted as numbers, and the rule id is
                ' quoted as text. Single quotes in the table name and message are doubled so they
                ' don't end the SQL literal early.
                Dim strSql1 As String = "INSERT INTO tblReport (ObjectID, Name, CategoryID, Summary, RuleID) VALUES (" & tableCurr.ID & ",'" & Replace(tableCurr.Name, "'", "''") & "'," & CategoryID.ToString & ", '" & Replace(strReturnMessage, "'", "''") & "','" & strRuleID & "')"

                'Insert the result in the Access report db
                Call clsLocalDataHandling.ModifyDataInAccessDB(strSql1, CommandType.Text)

            End If

        Next

    End Function

    ''' <summary>
    ''' Emits only a pointer comment, because a real script needs a column and index settings, and
    ''' only the overload below receives those.
    ''' </summary>
    Public Overloads Overrides Function ScriptGenerate() As String
        Dim sb As SQLScript = GetSQLScriptBuilder()
        sb.AppendComment("Use Clustered Index Wizard to generate script")
        Return sb.ToString()
    End Function

#End Region

    ''' <summary>
    ''' Reads the FileGroup, FillFactor, IgnoreDuplicates, IsNoRecompute, IsPadded, IsNonUnique,
    ''' IsUnique, IsPrimaryKeyColumn, TableHasPrimaryKey and PrimaryKeyIsClustered keys from
    ''' hshIndexSettings through Convert, so a missing boolean key reads as False.
    ''' </summary>
    Public Overloads Function ScriptGenerate(ByVal strTableName As String, ByVal strColumnName As String, ByVal hshIndexSettings As Hashtable) As String

        Dim sb As SQLScript = GetSQLScriptBuilder()

        Dim indexClusteredOld As SQLSchemaIndex
        Dim indexCurr As SQLSchemaIndex
        ' The new index starts empty and is filled from the settings in the With block below,
        ' before any branch scripts it.
        Dim indexClustered As New SQLSchemaIndex(CYVETOGeneral.gstrCnnStrAccessAuditorData)
        Dim relationCurr As SQLSchemaRelation
        Dim columnCurr As SQLSchemaColumn
        Dim indexPrimaryKeyOld As SQLSchemaIndex

        sb.AppendHeader(RuleTitle, ScriptActionDescription, Nothing, True)

        'Set other properties for the new Clustered Index
        Dim tableCurr As New SQLSchemaTable(CYVETOGeneral.gstrCnnStrAccessAuditorData)
        tableCurr.Name = strTableName
        tableCurr.Owner = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables(strTableName).Owner
        columnCurr = tableCurr.Columns(strColumnName)

        sb.AppendComment("Table [" & tableCurr.Name & "], Column: [" & columnCurr.Name & "]")

        ' Remembers the table's clustered index and its primary-key index for the drop and
        ' recreate steps. Either one stays Nothing when the table has none.
        For Each indexCurr In tableCurr.Indexes
            If indexCurr.IsClustered = True Then
                'This is the current Clustered Index on this table
                indexClusteredOld = indexCurr
            End If
            If indexCurr.IsPrimaryKey = True Then
                'This is the current Primary Key on this table
                indexPrimaryKeyOld = indexCurr
            End If
        Next

        With indexClustered
            .ColumnName = columnCurr.Name
            .FileGroup = Convert.ToString(hshIndexSettings("FileGroup"))
            ' A value that cannot be converted to Int32 falls back to 0.
            Try
                .FillFactor = Convert.ToInt32(hshIndexSettings("FillFactor"))
            Catch ex As InvalidCastException
                .FillFactor = 0
            Catch ex As FormatException
                .FillFactor = 0
            End Try
            .IsIgnoreDuplicates = Convert.ToBoolean(hshIndexSettings("IgnoreDuplicates"))
            .IsClustered = True
            .IsNoRecompute = Convert.ToBoolean(hshIndexSettings("IsNoRecompute"))
            .IsOnComputed = False
            .IsPadded = Convert.ToBoolean(hshIndexSettings("IsPadded"))
            ' The kind flags are tested in order, so IsNonUnique wins over IsUnique, and IsUnique
            ' wins over IsPrimaryKeyColumn. The chosen kind sets the name prefix from the naming
            ' conventions.
            If Convert.ToBoolean(hshIndexSettings("IsNonUnique")) = True Then
                .IsUniqueConstraint = False
                .IsPrimaryKey = False
                .Name = NamingConventions.ClusteredNonUniqueIndexRow.PrefixValue
            ElseIf Convert.ToBoolean(hshIndexSettings("IsUnique")) = True Then
                .IsUniqueConstraint = True
                .IsPrimaryKey = False
                .Name = NamingConventions.ClusteredUniqueIndexRow.PrefixValue
            ElseIf Convert.ToBoolean(hshIndexSettings("IsPrimaryKeyColumn")) = True Then
                .IsPrimaryKey = True
                .IsUniqueConstraint = True
                .Name = NamingConventions.ClusteredPrimaryKeyRow.PrefixValue
            End If
            ' Table Orders and column OrderDate give the chosen prefix followed by
            ' Orders_OrderDate.
            .Name = .Name & tableCurr.Name & "_" & columnCurr.Name
            .ObjectName = tableCurr.Name
            .ObjectOwner = tableCurr.Owner
            ' Limits the index to the one chosen column by querying schemaColumns in the auditor
            ' data store, with quotes in both names doubled.
            .Columns = New SQLSchemaColumnList(CYVETOGeneral.gstrCnnStrAccessAuditorData, "SELECT * FROM [schemaColumns] WHERE [ObjectName]='" & Replace(strTableName, "'", "''") & "' AND [Name]='" & Replace(strColumnName, "'", "''") & "'")
        End With

        ' With no primary key, only the existing clustered index stands in the way. The script
        ' drops it, then drops the other indexes on the column, then creates the new index.
        If Convert.ToBoolean(hshIndexSettings("TableHasPrimaryKey")) = False Then
            'Drop Existing Clustered Index if there is one
            If Not indexClusteredOld Is Nothing Then
                sb.AppendComment("Remove existing Clustered Index as Tables can have only one Clustered Index")
                sb.Append(indexClusteredOld.Script(SQLScriptType.Drop))
            End If

            'Drop the Indexes of this column
            If columnCurr.Indexes.Count > 0 Then
                sb.AppendComment("Removing existing indexes from column [" & columnCurr.Name & "]")
                For Each indexCurr In columnCurr.Indexes
                    ' Skips the entry that is the same object as the clustered index dropped
                    ' above, so it isn't scripted twice.
                    If indexCurr Is indexClusteredOld Then
                    Else
                        'Drop this Index
                        sb.Append(indexCurr.Script(SQLScriptType.Drop))
                    End If
                Next
            End If
            sb.AppendComment("Create Clustered Index")
            sb.AppendPrintStatement("Create Clustered Index")
            sb.AppendNewLine()
            'Create the new Clustered index
            sb.Append(indexClustered.Script(SQLScriptType.Create))

        Else
            ' Four cases by PrimaryKeyIsClustered and IsPrimaryKeyColumn. True/True changes
            ' nothing. True/False and False/True rebuild the key. False/False replaces the
            ' clustered index as the no-key path does.
            If Convert.ToBoolean(hshIndexSettings("PrimaryKeyIsClustered")) = True And Convert.ToBoolean(hshIndexSettings("IsPrimaryKeyColumn")) = True Then
                'Warn the user that the primary key is already clustered and column is part of the key
                sb.AppendComment("This column is part of the primary key and the primary key is already clustered.")

            ElseIf (Convert.ToBoolean(hshIndexSettings("PrimaryKeyIsClustered")) = True And Convert.ToBoolean(hshIndexSettings("IsPrimaryKeyColumn")) = False) Or _
            (Convert.ToBoolean(hshIndexSettings("PrimaryKeyIsClustered")) = False And Convert.ToBoolean(hshIndexSettings("IsPrimaryKeyColumn")) = True) Then
                'Need to drop and recreate the primary key
                sb.AppendComment("WARNING: Dropping old Primary Key")
                'Drop relations for this primary key 
                If tableCurr.ChildRelations.Count > 0 Or tableCurr.ParentRelations.Count > 0 Then
                    ' Foreign keys on both sides are dropped before the primary key, because SQL
                    ' Server refuses to drop a key that is still referenced. They are recreated at
                    ' the end of this branch.
                    sb.AppendComment("Removing Relationships")
                    sb.AppendPrintStatement("Removing Relationships")
                    sb.AppendNewLine()
                    For Each relationCurr In tableCurr.ParentRelations
                        sb.Append(relationCurr.Script(CYVETO.SQLAuditor.Business.Schema.SQLScriptType.Drop))
                    Next
                    For Each relationCurr In tableCurr.ChildRelations
                        sb.Append(relationCurr.Script(CYVETO.SQLAuditor.Business.Schema.SQLScriptType.Drop))
                    Next
                End If
                'Drop Primary_Key
                sb.AppendComment("Dropping old Primary Key")
                sb.AppendPrintStatement("Dropping old Primary Key")
                sb.AppendNewLine()
                sb.Append(indexPrimaryKeyOld.Script(SQLScriptType.Drop))
                ' When the column is in a non-clustered key, any other clustered index must go
                ' first, because a table allows only one. The key is then recreated clustered with
                ' the wizard's storage settings.
                If Convert.ToBoolean(hshIndexSettings("IsPrimaryKeyColumn")) = True Then
                    'Add a new Index w/Primary Key clustered true
                    If Convert.ToBoolean(hshIndexSettings("PrimaryKeyIsClustered")) = False Then
                        'Drop Existing Clustered Index if there is one
                        If Not indexClusteredOld Is Nothing Then
                            sb.AppendComment("Remove existing Clustered Index as Tables can have only one Clustered Index")
                            sb.AppendPrintStatement("Remove existing Clustered Index [" & indexClusteredOld.Name & "]")
                            sb.AppendNewLine()
                            sb.Append(indexClusteredOld.Script(SQLScriptType.Drop))
                        End If
                    End If

                    ' Reuses the old key's object, so its name and columns are kept and only the
                    ' storage options and clustering change.
                    With indexPrimaryKeyOld
                        .FileGroup = Convert.ToString(hshIndexSettings("FileGroup"))
                        .FillFactor = Convert.ToInt32(hshIndexSettings("FillFactor"))
                        .IsPadded = Convert.ToBoolean(hshIndexSettings("IsPadded"))
                        .IsNoRecompute = Convert.ToBoolean(hshIndexSettings("IsNoRecompute"))
                        .IsIgnoreDuplicates = Convert.ToBoolean(hshIndexSettings("IgnoreDuplicates"))
                        .IsClustered = True
                    End With

                    sb.AppendComment("Recreating Primary Key as a Clustered Index")
                    sb.AppendPrintStatement("Recreating Primary Key as a Clustered Index")
                    sb.AppendNewLine()
                    sb.Append(indexPrimaryKeyOld.Script(SQLScriptType.Create))
                Else
                    'Add a new Index w/Primary Key clustered false
                    'Add the new Clustered Index
                    indexPrimaryKeyOld.IsClustered = False

                    ' When the key is clustered but the column is outside it, the key comes back
                    ' non-clustered so that the single clustered slot is free for the new index.
                    sb.AppendComment("Recreating Primary Key as a Non-Clustered Index")
                    sb.AppendPrintStatement("Recreating Primary Key as a Non-Clustered Index")
                    sb.AppendNewLine()
                    sb.Append(indexPrimaryKeyOld.Script(SQLScriptType.Create))

                    'Create the new Clustered index
                    sb.AppendComment("Create Clustered Index")
                    sb.AppendPrintStatement("Create Clustered Index")
                    sb.AppendNewLine()
                    sb.Append(indexClustered.Script(SQLScriptType.Create))
                End If
                'Add relationships
                If tableCurr.ChildRelations.Count > 0 Or tableCurr.ParentRelations.Count > 0 Then
                    sb.AppendComment("Recreating Relationships")
                    sb.AppendPrintStatement("Recreating Relationships")
                    sb.AppendNewLine()
                    ' Relations are recreated with IgnoreDataIntegrityOnCreate, child ones first,
                    ' which is the reverse of the drop order.
                    For Each relationCurr In tableCurr.ChildRelations
                        sb.Append(relationCurr.Script(CYVETO.SQLAuditor.Business.Schema.SQLScriptType.Create, CYVETO.SQLAuditor.Business.Schema.SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate))
                    Next
                    For Each relationCurr In tableCurr.ParentRelations
                        sb.Append(relationCurr.Script(CYVETO.SQLAuditor.Business.Schema.SQLScriptType.Create, CYVETO.SQLAuditor.Business.Schema.SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate))
                    Next
                End If
            ElseIf Convert.ToBoolean(hshIndexSettings("PrimaryKeyIsClustered")) = False And Convert.ToBoolean(hshIndexSettings("IsPrimaryKeyColumn")) = False Then
                'Drop Existing Clustered Index if there is one
                If Not indexClusteredOld Is Nothing Then
                    sb.AppendComment("Remove existing Clustered Index as Tables can have only one Clustered Index")
                    sb.AppendPrintStatement("Remove existing Clustered Index")
                    sb.AppendNewLine()
                    sb.Append(indexClusteredOld.Script(SQLScriptType.Drop))
                End If
                'Drop the Indexes of this column
                If columnCurr.Indexes.Count > 0 Then
                    sb.AppendComment("Removing existing indexes from column '" & columnCurr.Name & "'")
                    sb.AppendPrintStatement("Removing existing indexes from column [" & columnCurr.Name & "]")
                    sb.AppendNewLine()
                    For Each indexCurr In columnCurr.Indexes
                        If indexCurr IsNot indexClusteredOld Then
                            'Drop this Index
                            sb.Append(indexCurr.Script(SQLScriptType.Drop))
                        End If
                    Next
                End If
                sb.AppendComment("Create Clustered Index")
                'Create the new Clustered index
                sb.Append(indexClustered.Script(SQLScriptType.Create))
            End If
        End If

        sb.AppendFooter()
        Return sb.ToString()
    End Function

    Public Overrides ReadOnly Property CanGenerateScript() As Boolean
        Get
            Return True
        End Get
    End Property
    Public Overrides ReadOnly Property WizardDescription() As String
        Get
            Return "Clustered Index Wizard"
        End Get
    End Property
    ''' <summary>
    ''' Opens no form and always returns False.
    ''' </summary>
    Public Overrides Function StartWizard(ByVal frmOwner As System.Windows.Forms.Form) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Marks only the table collection stale, so the next IsRefreshRequired call returns True.
    ''' </summary>
    Public Overrides Sub ScriptHasBeenRun()
        'Set the Tables Is current to false
        Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        db.Tables.IsSchemaCurrent = False
    End Sub
    Public Overrides ReadOnly Property IsDisabledInUnregisteredVersion() As Boolean
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Returns False only when both the database and its table list are marked current.
    ''' </summary>
    Public Overrides Function IsRefreshRequired() As Boolean
        Dim db As SQLSchemaDatabase = CYVETOGeneral.SQLServerCurr.Databases.Current
        If db.IsSchemaCurrent = True AndAlso db.Tables.IsSchemaCurrent = True Then
            Return False
        Else
            Return True
        End If
    End Function
End Class
End Namespace
