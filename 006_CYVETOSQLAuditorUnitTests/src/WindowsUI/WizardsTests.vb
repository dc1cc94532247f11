Imports NUnit.Framework
Imports CYVETO.Framework.Data
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Business.Wizards
Imports CYVETO.SQLAuditor.RAD.BusinessService
Imports CYVETO.SQLAuditor.RAD.Data

Namespace WindowsUITests

''' <summary>
''' The jobs of the Wizards menu, as their pages call them, over a copy of the local data file.
''' </summary>
<TestFixture()> _
Public Class WizardsTests

    Private dataFile As String

    <SetUp()> _
    Public Sub UseCopyOfDataFile()
        dataFile = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".mdb")
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NorreTorData2002.mdb"), dataFile)
        CYVETOGeneral.gstrCnnStrAccessAuditorData = ConnectionStringMaker.GetOleDbAccessConnectionString(dataFile)
        CYVETOGeneral.SQLServerCurr = New SQLSchemaServer(CYVETOGeneral.gstrCnnStrAccessAuditorData)
        CYVETOGeneral.RuleCollection = New SQLAuditorRuleCollection
    End Sub

    <TearDown()> _
    Public Sub DeleteCopy()
        CYVETOGeneral.RuleCollection = Nothing
        IO.File.Delete(dataFile)
    End Sub

    ''' <summary>The table list and first candidate column that the index wizard's pages 1 and 2 offer.</summary>
    Private Shared Function CandidateColumn(ByVal strategy As IndexStrategy, ByVal tableName As String) As String
        Dim tables As DataTable = Nothing
        strategy.GetTableList(tables)
        tables.DefaultView.RowFilter = strategy.TableListRowFilter
        Assert.AreEqual(tableName, tables.DefaultView(0)("TableName"))
        Dim columns As DataTable = Nothing
        strategy.GetColumnList(columns, tableName)
        Return columns.Select("IsCandidate = True", "ColumnName")(0)("ColumnName").ToString()
    End Function

    Private Shared Function IndexSettings() As Hashtable
        Dim settings As New Hashtable
        settings.Add("FileGroup", "PRIMARY")
        settings.Add("FillFactor", "0")
        settings.Add("IsClustered", True)
        Return settings
    End Function

    <Test()> _
    Public Sub PrimaryKeyWizardScriptsTheChosenColumn()
        Dim column As String = CandidateColumn(New PrimaryKeyStrategy, "Order Details")
        Dim rule As RuleTableMissingPrimaryKey = CType(clsLocalDataHandling.GetRuleByName("RuleTableMissingPrimaryKey"), RuleTableMissingPrimaryKey)
        Dim script As String = rule.ScriptGenerate("Order Details", column, IndexSettings())
        StringAssert.Contains("ALTER TABLE [dbo].[Order Details]", script)
        StringAssert.Contains("PRIMARY KEY CLUSTERED", script)
        StringAssert.Contains("[" & column & "]", script)
    End Sub

    <Test()> _
    Public Sub ClusteredIndexWizardScriptsTheChosenColumn()
        ' Every sample column is 100% unique, outside the default 10-40% band, so the user widens it.
        Dim strategy As New ClusteredIndexStrategy
        strategy.ClusteredExcandidateMax = 100
        Dim column As String = CandidateColumn(strategy, "Order Details")
        Dim rule As RuleTableMissingClusteredIndex = CType(clsLocalDataHandling.GetRuleByName("RuleTableMissingClusteredIndex"), RuleTableMissingClusteredIndex)
        Dim script As String = rule.ScriptGenerate("Order Details", column, IndexSettings())
        StringAssert.Contains("CLUSTERED INDEX", script)
        StringAssert.Contains("[Order Details]", script)
        StringAssert.Contains("[" & column & "]", script)
    End Sub

    <Test()> _
    Public Sub TimestampWizardScriptsTablesWithoutTimestamp()
        Dim tables As DataTable = CYVETOGeneral.SQLServerCurr.Databases.Current.Tables.GetTablesWithoutTimestampColumn()
        Assert.AreEqual(3, tables.Rows.Count)
        Dim rule As RuleTableMissingTimestamp = CType(clsLocalDataHandling.GetRuleByName("RuleTableMissingTimestamp"), RuleTableMissingTimestamp)
        Dim script As String = rule.GenerateScriptTimeStamp(String.Empty)
        StringAssert.Contains("ALTER TABLE [Orders]", script)
        StringAssert.DoesNotContain("[tblCustomers]", script)
    End Sub

    <Test()> _
    Public Sub RelationshipsWizardScriptsEveryRelationshipWithTheChosenOptions()
        Dim script As String = RuleRelationshipCheck.GenerateScriptRelationshipsChange("Relationships", "Update", "", True, _
            PropertyChangeType.SetFalse, PropertyChangeType.SetTrue, PropertyChangeType.SetTrue, PropertyChangeType.SetFalse)
        StringAssert.Contains("fk_Orders_tblCustomers", script)
        StringAssert.Contains("fk_OrderDetails_Orders", script)
        StringAssert.Contains("ON UPDATE CASCADE", script)
    End Sub

    <Test()> _
    Public Sub ForeignKeyWizardListsAColumnThatLacksItsForeignKey()
        Using cnn As New OleDb.OleDbConnection(CYVETOGeneral.gstrCnnStrAccessAuditorData)
            cnn.Open()
            Dim cmd As New OleDb.OleDbCommand("DELETE FROM [schemaKeys] WHERE [Name] = ?", cnn)
            cmd.Parameters.AddWithValue("@Name", "fk_OrderDetails_Orders")
            cmd.ExecuteNonQuery()
        End Using
        CYVETO.SQLAuditor.RAD.Common.CommonFactory.ConnectionString = CYVETOGeneral.gstrCnnStrAccessAuditorData
        Dim ds As New qrySchemaColumnsForeignKeyCandidatesDataSet
        Dim service As New qrySchemaColumnsForeignKeyCandidatesService
        service.GetAll(ds)
        service.DbConnection.Connection.Close()
        Dim candidates As DataTable = ds.Tables("qrySchemaColumnsForeignKeyCandidates")
        Assert.AreEqual(1, candidates.Rows.Count)
        Assert.AreEqual("Order Details", candidates.Rows(0)("ForeignKeyTable"))
        Assert.AreEqual("OrderID", candidates.Rows(0)("ForeignKeyColumn"))
        Assert.AreEqual("Orders.OrderID (int)", candidates.Rows(0)("ReferencedTableColumnDatatype"))
    End Sub

    <Test()> _
    Public Sub LastModifiedWizardScriptsTablesWithoutTheColumn()
        Dim rule As RuleTableMissingLastModified = CType(clsLocalDataHandling.GetRuleByName("RuleTableMissingLastModified"), RuleTableMissingLastModified)
        rule.LastModifiedColumnName = "DateUpdated"
        Dim script As String = rule.GenerateScriptLastModified(String.Empty, True)
        StringAssert.Contains("ADD [DateUpdated] DateTime NOT NULL CONSTRAINT [DF_Orders_LastModified]", script)
        StringAssert.DoesNotContain("DF_tblCustomers_LastModified", script)
        StringAssert.Contains("TRIGGER", script.ToUpper())
    End Sub

End Class

End Namespace
