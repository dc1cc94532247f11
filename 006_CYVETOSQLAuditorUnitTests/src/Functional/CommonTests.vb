Imports NUnit.Framework
Imports CYVETO.SQLAuditor.Common

Namespace Functional
''' <summary>
''' Part 005 (CYVETO.SQLAuditor.Common): the rule options kept in the settings, the data files'
''' connection strings and the fix-script builder.
''' </summary>
<TestFixture()> _
Public Class CommonTests

    Private Enum EOptionField
        IsTreatAsFullWord
        SpecialWords
    End Enum

    <Test()> _
    Public Sub RuleOptionReadsBackWhatWasSavedAndDefaultsWhenMissing()
        Dim ruleId As ERuleID = ERuleID.RuleCheckInvalidCharactersInData
        Configuration.Write("RuleOption." & ruleId.ToString & "." & EOptionField.SpecialWords.ToString, Nothing)
        Assert.AreEqual("x", RuleOptionsManager.GetRuleOptionString(ruleId, EOptionField.SpecialWords, "x"))

        RuleOptionsManager.SetRuleOptionValue(ruleId, EOptionField.IsTreatAsFullWord, True)
        RuleOptionsManager.SetRuleOptionValue(ruleId, EOptionField.SpecialWords, "a,b")
        Assert.IsTrue(RuleOptionsManager.GetRuleOptionBoolean(ruleId, EOptionField.IsTreatAsFullWord, False))
        Assert.AreEqual("a,b", RuleOptionsManager.GetRuleOptionString(ruleId, EOptionField.SpecialWords, "x"))
        ' Another rule's option of the same name is kept apart.
        Assert.IsFalse(RuleOptionsManager.GetRuleOptionBoolean(ERuleID.RuleObjectNameInvalidCharacters, EOptionField.IsTreatAsFullWord, False))
    End Sub

    <Test()> _
    Public Sub DataFileConnectionStringsNameTheFilesBesideTheProgram()
        Dim dataFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NorreTorData2002.mdb")
        Dim builder As New CYVETO.Framework.Data.ConnectionStringBuilder(Configuration.CnnStrAccessAuditorData)
        Assert.AreEqual(dataFile, builder.DataSource)
        Assert.AreEqual(Configuration.ApplicationAccessFileNames(0), IO.Path.GetFileName(builder.DataSource))
        StringAssert.EndsWith("NorreTorAppInfo2002.mdb", New CYVETO.Framework.Data.ConnectionStringBuilder(Configuration.CnnStrAccessAppInfo).DataSource)
    End Sub

    <Test()> _
    Public Sub ScriptWithTransactionIsCommittedByItsFooter()
        Dim script As New SQLScript(False)
        script.AppendHeader("Title", "Description", New String() {"** Warning"}, True)
        script.AppendPrintStatement("Renaming [O'Brien]")
        script.AppendFooter()
        Dim text As String = script.ToString
        StringAssert.Contains("PRINT 'Renaming [O''Brien]'", text)
        StringAssert.DoesNotContain("Back up", text)
        Assert.Less(text.IndexOf("BEGIN TRANSACTION"), text.IndexOf("PRINT"))
        Assert.Greater(text.IndexOf("COMMIT TRANSACTION"), text.IndexOf("PRINT"))

        Dim withoutTransaction As New SQLScript()
        withoutTransaction.AppendHeader("Title", "Description", Nothing, False)
        withoutTransaction.AppendFooter()
        StringAssert.DoesNotContain("TRANSACTION", withoutTransaction.ToString)
        StringAssert.Contains("Back up", withoutTransaction.ToString)
    End Sub

End Class
End Namespace
