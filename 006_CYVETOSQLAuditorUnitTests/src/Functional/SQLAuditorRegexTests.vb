' Exercises the SQL-script parsing helpers: renaming a stored procedure's own name in its CREATE
' header, renaming a referenced table inside procedure, view and trigger bodies, and reading an
' object's name back out of a CREATE script. Each case builds a source script and the expected
' script or name, then compares them with the library's output. The test fixture holds one schema
' object, one prefix rule and one table-name option in shared fields, and SetUp rebuilds them
' before every test. The table-name tests fill the option's Owner, OldName and NewName before
' calling ReplaceTableName.
Imports NUnit.Framework
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Business.Rules


Namespace Functional
''' <summary>
''' NUnit runs the SetUp method before each Test method, so every test starts with new instances in
''' the shared fields below.
''' </summary>
<TestFixture()> _
Public Class SQLAuditorRegexTests
    ''' <summary>
    ''' Performs ReplaceObjectName and GetNameFromSQLScript for the procedure, view and trigger
    ''' cases.
    ''' </summary>
    Dim obj As SQLSchemaObjectBase
    ''' <summary>
    ''' Performs ReplaceTableName, reading the old and new table names from tnOption.
    ''' </summary>
    Dim obj2 As RuleObjectPrefixViolatesConvention
    ''' <summary>
    ''' Carries Owner, OldName and NewName into ReplaceTableName. Each table-name test sets all
    ''' three before the call.
    ''' </summary>
    Dim tnOption As RuleObjectPrefixViolatesConvention.TableNameOption
    ''' <summary>
    ''' Receives the output of each call under test before it is asserted.
    ''' </summary>
    Dim result As String
    <SetUp()> _
    Public Sub Setup()
        ' Rebuilding these here means option values set by one test never reach the next, whatever
        ' order NUnit runs the tests in.
        obj = New SQLSchemaObjectBase
        obj2 = New RuleObjectPrefixViolatesConvention
        tnOption = New RuleObjectPrefixViolatesConvention.TableNameOption
    End Sub

    <Test()> _
    Public Sub TestReplaceStoreProcedureName() ', where escape charater be replaced with brakets and header in Rule

        '*** change store procedure header from sp_ to proc_
        '*** Change from spname to procspname, from space to return new line
        Dim scriptSource1 As String
        Dim scriptFinal1 As String
        ' The bracketed name is followed directly by a newline rather than a space. Only the name
        ' inside the brackets may change, and the newline must survive.
        scriptSource1 = String.Format("CREATE PROC [dbo].[spname]{0}as", Environment.NewLine)
        scriptFinal1 = String.Format("CREATE PROC [dbo].[procspname]{0}as", Environment.NewLine)
        result = obj.ReplaceObjectName(DatabaseObjectType.StoredProcedure, scriptSource1, "spname", "procspname")
        Assert.AreEqual(result, scriptFinal1, String.Format("{0} change to {1}: mismatch.", scriptSource1, scriptFinal1))

        Dim scriptSource3, scriptFinal3 As String
        ' Both the owner and the name are bracketed with inner spaces, and the name itself
        ' contains the word "as". The match must cover the whole bracketed text and leave the
        ' trailing AS keyword alone.
        scriptSource3 = "CREATE PROCEDURE [ dbo ].[spname as] AS"
        scriptFinal3 = "CREATE PROCEDURE [ dbo ].[procspname as] AS"
        result = obj.ReplaceObjectName(DatabaseObjectType.StoredProcedure, scriptSource3, "spname as", "procspname as")
        Assert.AreEqual(result, scriptFinal3, String.Format("{0} change to {1}: mismatch.", scriptSource3, scriptFinal3))

        Dim scriptSource4, scriptFinal4 As String
        '*** Change from spname to procspname, from square bracket to quotes and vice versa 
        scriptSource4 = "CREATE PROCEDURE [ dbo ]." & """" & "spname as our" & """" & " AS"
        scriptFinal4 = "CREATE PROCEDURE [ dbo ]." & """" & "procspname as our" & """" & " AS"
        result = obj.ReplaceObjectName(DatabaseObjectType.StoredProcedure, scriptSource4, "spname as our", "procspname as our")
        Assert.AreEqual(result, scriptFinal4, String.Format("{0} change to {1}: mismatch.", scriptSource4, scriptFinal4))

        Dim scriptSource5, scriptFinal5 As String
        ' The owner is uppercase DBO and the keyword is mixed-case Procedure. The expected output
        ' still has only the name replaced.
        scriptSource5 = "CREATE Procedure [DBO].[spname] as"
        scriptFinal5 = "CREATE Procedure [DBO].[procspname] as"
        result = obj.ReplaceObjectName(DatabaseObjectType.StoredProcedure, scriptSource5, "spname", "procspname")
        Assert.AreEqual(result, scriptFinal5, String.Format("{0} change to {1}: mismatch.", scriptSource5, scriptFinal5))

        Dim scriptSource6, scriptFinal6 As String
        ' Neither part is delimited, and the body has the column alias "a as aa". Only the header
        ' name changes; the alias, column a and table b stay as they were.
        scriptSource6 = "CREATE PROC dbo.spname as select a as aa from b"
        scriptFinal6 = "CREATE PROC dbo.procspname as select a as aa from b"
        result = obj.ReplaceObjectName(DatabaseObjectType.StoredProcedure, scriptSource6, "spname", "procspname")
        Assert.AreEqual(result, scriptFinal6, String.Format("{0} change to {1}: mismatch.", scriptSource6, scriptFinal6))

        '*** Change from spname to procspname, from space to return new line and vice versa
        Dim scriptSource7, scriptFinal7 As String
        ' Undelimited name followed by a newline and then a space before "as".
        scriptSource7 = String.Format("CREATE PROC dbo.spname{0} as", Environment.NewLine)
        scriptFinal7 = String.Format("CREATE PROC dbo.procspname{0} as", Environment.NewLine)
        result = obj.ReplaceObjectName(DatabaseObjectType.StoredProcedure, scriptSource7, "spname", "procspname")
        Assert.AreEqual(result, scriptFinal7, String.Format("{0} change to {1}: mismatch.", scriptSource7, scriptFinal7))

        '*** using quotes in sp name
        Dim scriptSource8, scriptFinal8 As String
        ' Both owner and name are double-quoted, and the name has an inner space ("sp name"). The
        ' quotes and the space are kept around the new name.
        scriptSource8 = "CREATE PROCEDURE " & """" & "owner" & """" & "." & """" & "sp name" & """" & " as"
        scriptFinal8 = "CREATE PROCEDURE " & """" & "owner" & """" & "." & """" & "procsp name" & """" & " as"
        result = obj.ReplaceObjectName(DatabaseObjectType.StoredProcedure, scriptSource8, "sp name", "procsp name")
        Assert.AreEqual(result, scriptFinal8, String.Format("{0} change to {1}: mismatch.", scriptSource8, scriptFinal8))
    End Sub

    <Test()> _
    Public Sub TestReplaceTableNameInStoreProcedure() ', where all instance of  tableName be replaced with new table name

        '*** In this case, table name and new table name are not contains any symbol
        tnOption.Owner = "dbo"
        tnOption.OldName = "Table"
        tnOption.NewName = "New_Table"

        Dim scriptSource9, scriptFinal9 As String
        ' Expected result: the header "(dbo.Table)" and the variable @Table_Type stay unchanged,
        ' and only the standalone "INSERT Table" becomes "INSERT New_Table". A reference is
        ' replaced only as a whole name, and not inside the object's own header.
        scriptSource9 = "CREATE PROCEDURE (dbo.Table) " & Environment.NewLine & _
                        "(@Table_Type int)  " & Environment.NewLine & _
                        " AS " & Environment.NewLine & _
                        "IF(@Table_Type = 0) INSERT Table VALUES(@Table_Type) GO"
        scriptFinal9 = "CREATE PROCEDURE (dbo.Table) " & Environment.NewLine & _
                       "(@Table_Type int)  " & Environment.NewLine & _
                       " AS " & Environment.NewLine & _
                       "IF(@Table_Type = 0) INSERT New_Table VALUES(@Table_Type) GO"
        ' The third argument is the name of the object whose script is processed, not the table
        ' being renamed.
        result = obj2.ReplaceTableName(tnOption, scriptSource9, "dbo.Table")
        Assert.AreEqual(result, scriptFinal9)
    End Sub

    <Test()> _
    Public Sub TestReplaceTableNameInView() ', where all instance of  tableName be replaced with new table name

        '*** In this case, table name and new table name are not contains any symbol
        tnOption.Owner = "dbo"
        ' The view's own name, sysremotelogins, is passed as the third argument. The table to
        ' rename, sysxlogins, appears once, in FROM(sysxlogins).
        tnOption.OldName = "sysxlogins"
        tnOption.NewName = "New_E"

        Dim scriptSource9, scriptFinal9 As String
        scriptSource9 = "CREATE VIEW sysremotelogins AS " & _
                        "SELECT  remoteserverid = convert(smallint, srvid), " & _
                        "remoteusername = convert(sysname, name), status = convert(smallint, " & _
                        "CASE " & _
                            "WHEN (xstatus & 16)!=0 THEN 1 ELSE 0 " & _
                            "END),sid = convert(varbinary(85), sid), " & _
                        "changedate = Convert(DateTime, xdate1) " & _
                        "FROM(sysxlogins) " & _
                        "WHERE(srvid Is Not NULL And isrpcinmap = 1)"


        ' The only difference from the source is FROM(New_E). The parentheses right against the
        ' name still count as delimiters for the match.
        scriptFinal9 = "CREATE VIEW sysremotelogins AS " & _
                        "SELECT  remoteserverid = convert(smallint, srvid), " & _
                        "remoteusername = convert(sysname, name), status = convert(smallint, " & _
                        "CASE " & _
                            "WHEN (xstatus & 16)!=0 THEN 1 ELSE 0 " & _
                            "END),sid = convert(varbinary(85), sid), " & _
                        "changedate = Convert(DateTime, xdate1) " & _
                        "FROM(New_E) " & _
                        "WHERE(srvid Is Not NULL And isrpcinmap = 1)"
        result = obj2.ReplaceTableName(tnOption, scriptSource9, "sysremotelogins")
        Assert.AreEqual(result, scriptFinal9)
    End Sub

    <Test()> _
    Public Sub TestReplaceTableNameInTrigger() ', where all instance of  tableName be replaced with new table name

        '*** In this case, table name and new table name are not contains any symbol
        tnOption.Owner = "dbo"
        ' A one-letter old name is a strict check on whole-word matching. The letter E appears
        ' inside CREATE, TRIGGER, ENCRYPTION and EXEC, but only the standalone "ON E" may change.
        tnOption.OldName = "E"
        tnOption.NewName = "New_E"

        Dim scriptSource9, scriptFinal9 As String
        scriptSource9 = "CREATE TRIGGER sysmember ON E WITH ENCRYPTION FOR INSERT,UPDATE AS EXEC master.xp_sendmail 'TestUser' "


        ' Expected output: "ON New_E", with the other words containing E left unchanged.
        scriptFinal9 = "CREATE TRIGGER sysmember ON New_E WITH ENCRYPTION FOR INSERT,UPDATE AS EXEC master.xp_sendmail 'TestUser' "
        result = obj2.ReplaceTableName(tnOption, scriptSource9, "sysmember")
        Assert.AreEqual(result, scriptFinal9)
    End Sub

    ''' <summary>
    ''' Extracts the name from every script with owner "dbo" and checks it against the one expected
    ''' name. Assert throws on the first mismatch, so later scripts in the array are not checked
    ''' after a failure.
    ''' </summary>
    Private Sub TestGetNameFromScript(ByVal testScript As String(), ByVal name As String, ByVal objType As DatabaseObjectType)
        For i As Integer = 0 To testScript.Length - 1
            Dim tempName As String
            tempName = obj.GetNameFromSQLScript(testScript(i), objType, "dbo")
            ' The trailing semicolons in this output show any leading or trailing spaces in both
            ' names, which matters for the cases where spaces are part of the name.
            Console.WriteLine(tempName & ";" & name & ";")
            Assert.AreEqual(tempName, name)
        Next
    End Sub

    <Test()> _
    Public Sub TestGetStoreProcedureNameInScript()
        '*** In this case, sp name may has contain header and hasn't have trailing etc and sp not contain owner
        Dim goodName = "procProcessesOldSELECT_New"
        Dim testScripts As String()
        ' ReDim with upper bound 3 gives four elements, indexes 0 to 3. Each one is filled below
        ' before the helper runs.
        ReDim testScripts(3)
        ' header = proc
        testScripts(0) = "CREATE " & Environment.NewLine & " PROCEDURE " & Environment.NewLine & " procProcessesOldSELECT_New @intMinutesOld int,	" & Environment.NewLine & _
                   "@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' sp name contain owner
        testScripts(1) = "CREATE " & Environment.NewLine & " PROCEDURE " & Environment.NewLine & " dbo.procProcessesOldSELECT_New  " & Environment.NewLine & _
                   "@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' sp name contain owner and trailing special character []
        testScripts(2) = "CREATE " & Environment.NewLine & " PROCEDURE " & Environment.NewLine & " [ dbo ].procProcessesOldSELECT_New	" & Environment.NewLine & _
                   "@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' sp name contain owner and "" characters
        testScripts(3) = "CREATE " & Environment.NewLine & " PROCEDURE " & Environment.NewLine & " " & """" & " dbo " & """" & ".procProcessesOldSELECT_New	" & Environment.NewLine & _
                   "@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' All four forms must give the bare name, with no owner: no owner, plain dbo., bracketed
        ' "[ dbo ]" with inner spaces, and quoted " dbo ". Also, the trailing spaces, tab or
        ' newline after the undelimited name are not part of the name. In case 0 the parameter
        ' follows on the same line.
        TestGetNameFromScript(testScripts, goodName, DatabaseObjectType.StoredProcedure)

        '*** In this case, sp name may contain special character at the trailing
        'with []
        goodName = " procProcesses OldSELECT_New  "
        testScripts(0) = "CREATE " & Environment.NewLine & " PROC " & Environment.NewLine & " [dbo ].[ procProcesses OldSELECT_New  ]" & Environment.NewLine & _
                   "	@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        testScripts(1) = "CREATE " & Environment.NewLine & " PROC " & Environment.NewLine & " " & """" & "dbo " & """" & "." & """" & " procProcesses OldSELECT_New  " & """" & Environment.NewLine & _
                   "	@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        testScripts(2) = "CREATE " & Environment.NewLine & " PROC " & Environment.NewLine & " dbo.[ procProcesses OldSELECT_New  ]" & Environment.NewLine & _
                   "  @intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"

        testScripts(3) = "CREATE " & Environment.NewLine & " PROC " & Environment.NewLine & " dbo." & """" & " procProcesses OldSELECT_New  " & """" & Environment.NewLine & _
                   " @intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"

        ' The four scripts mix bracketed and quoted owners with bracketed and quoted names, and
        ' use the short PROC keyword. All must give the same spaced name.
        TestGetNameFromScript(testScripts, goodName, DatabaseObjectType.StoredProcedure)


        '*** sp name has symbols like space
        testScripts = New String() {"", ""}
        goodName = "Employee Sales by Country"
        ' The body also has quoted and bracketed identifiers (vwOrderSubTotals, Subtotal).
        ' Extraction must return only the first delimited name after CREATE PROCEDURE and keep its
        ' inner spaces.
        testScripts(0) = "CREATE PROCEDURE " & """" & "Employee Sales by Country" & """" & Environment.NewLine & _
                        "@Beginning_Date DateTime, @Ending_Date DateTime AS" & Environment.NewLine & _
                        "SELECT Employees.CountryID, Employees.LastName, Employees.FirstName, " & _
                        "Orders.ShippedDate, Orders.OrderID, " & """" & "vwOrderSubTotals" & """" & ".Subtotal" & _
                        ",[vwOrderSubTotals].Subtotal, vwOrderSubTotals.Subtotal," & _
                        """vwOrderSubTotals""" & "." & """Subtotal" & """" & "," & _
                        " [vwOrderSubTotals].[Subtotal] AS"
        ' Same script with the name in brackets instead of quotes. The expected name is identical.
        testScripts(1) = "CREATE PROCEDURE " & "[Employee Sales by Country]" & Environment.NewLine & _
                        "@Beginning_Date DateTime, @Ending_Date DateTime AS" & Environment.NewLine & _
                        "SELECT Employees.CountryID, Employees.LastName, Employees.FirstName, " & _
                        "Orders.ShippedDate, Orders.OrderID, " & """" & "vwOrderSubTotals" & """" & ".Subtotal" & _
                        ",[vwOrderSubTotals].Subtotal, vwOrderSubTotals.Subtotal," & _
                        """vwOrderSubTotals""" & "." & """Subtotal" & """" & "," & _
                        " [vwOrderSubTotals].[Subtotal] AS"
        TestGetNameFromScript(testScripts, goodName, DatabaseObjectType.StoredProcedure)
    End Sub

    <Test()> _
    Public Sub TestGetViewNameInScript()
        '*** In this case, view Name may has contain header and hasn't have trailing etc and view not contain owner
        Dim goodName = "viewClientTag"
        Dim testScripts As String()
        ' Four elements again, indexes 0 to 3, for the view cases.
        ReDim testScripts(3)
        ' header = view
        testScripts(0) = "CREATE " & Environment.NewLine & "  VIEW " & Environment.NewLine & " viewClientTag @intMinutesOld int,	" & Environment.NewLine & _
                   "@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' view name contain owner
        testScripts(1) = "CREATE " & Environment.NewLine & " VIEW " & Environment.NewLine & " dbo.viewClientTag  " & Environment.NewLine & _
                   "@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' view name contain owner and [] characters
        testScripts(2) = "CREATE " & Environment.NewLine & " VIEW " & Environment.NewLine & " [ dbo ].viewClientTag	" & Environment.NewLine & _
                   "@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' view name contain owner and "" characters
        testScripts(3) = "CREATE " & Environment.NewLine & " VIEW " & Environment.NewLine & " " & """" & " dbo " & """" & ".viewClientTag	" & Environment.NewLine & _
                   "@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' Views follow the same rules as procedures: the owner is stripped in every form, and
        ' trailing whitespace after an undelimited name is dropped.
        TestGetNameFromScript(testScripts, goodName, DatabaseObjectType.View)

        '*** In this case, view name may contain special character at the trailing

        goodName = " view ClientTag  "
        'do with []
        testScripts(0) = "CREATE" & Environment.NewLine & "  VIEW " & Environment.NewLine & " [dbo ].[ view ClientTag  ]" & Environment.NewLine & _
                   "	@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        testScripts(1) = "CREATE " & Environment.NewLine & " VIEW " & Environment.NewLine & " " & """" & "dbo " & """" & "." & """" & " view ClientTag  " & """" & Environment.NewLine & _
                   "	@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        testScripts(2) = "CREATE " & Environment.NewLine & " VIEW " & Environment.NewLine & " dbo.[ view ClientTag  ]" & Environment.NewLine & _
                   "  @intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        testScripts(3) = "CREATE " & Environment.NewLine & " VIEW " & Environment.NewLine & " dbo." & """" & " view ClientTag  " & """" & Environment.NewLine & _
                   " @intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' Here case 0 has no space between CREATE and the newline before VIEW, so a line break
        ' alone must separate the keywords. The delimited names keep their inner spaces.
        TestGetNameFromScript(testScripts, goodName, DatabaseObjectType.View)
    End Sub

    <Test()> _
    Public Sub TestGetTriggerNameInScript()
        '*** In this case, Trigger Name may has contain header and hasn't have trailing etc and Trigger not contain owner
        Dim goodName = "trgClientContact_Insert"
        Dim testScripts As String()
        ' Four elements, indexes 0 to 3, for the trigger cases.
        ReDim testScripts(3)
        ' header = Trigger
        testScripts(0) = "CREATE " & Environment.NewLine & "  TRIGGER " & Environment.NewLine & " trgClientContact_Insert " & Environment.NewLine & _
                   "@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' Trigger name contain owner
        testScripts(1) = "CREATE " & Environment.NewLine & "TRIGGER " & Environment.NewLine & " dbo.trgClientContact_Insert  " & Environment.NewLine & _
                   "@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' Trigger name contain owner and [] characters
        testScripts(2) = "CREATE " & Environment.NewLine & "TRIGGER " & Environment.NewLine & " [ dbo ].trgClientContact_Insert	" & Environment.NewLine & _
                   "@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' Trigger name contain owner and "" characters
        testScripts(3) = "CREATE " & Environment.NewLine & "TRIGGER " & Environment.NewLine & " " & """" & " dbo " & """" & ".trgClientContact_Insert	" & Environment.NewLine & _
                   "@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' Trigger names are extracted under the same owner and whitespace rules as procedures and
        ' views. Case 0 has no owner and a trailing space after the name.
        TestGetNameFromScript(testScripts, goodName, DatabaseObjectType.Trigger)

        '*** In this case, Trigger name may contain special character at the trailing

        goodName = " trgClient Contact_Insert  "
        'do with []
        testScripts(0) = "CREATE " & Environment.NewLine & " TRIGGER " & Environment.NewLine & " [dbo ].[ trgClient Contact_Insert  ]" & Environment.NewLine & _
                   "	@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        testScripts(1) = "CREATE " & Environment.NewLine & " TRIGGER " & Environment.NewLine & " " & """" & "dbo " & """" & "." & """" & " trgClient Contact_Insert  " & """" & Environment.NewLine & _
                   "	@intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        testScripts(2) = "CREATE " & Environment.NewLine & " TRIGGER " & Environment.NewLine & "  dbo.[ trgClient Contact_Insert  ]" & Environment.NewLine & _
                   "  @intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        testScripts(3) = "CREATE " & Environment.NewLine & " TRIGGER " & Environment.NewLine & " dbo." & """" & " trgClient Contact_Insert  " & """" & Environment.NewLine & _
                   " @intMinutesOld int,	@strRecipient varchar(255)AS IF ( SELECT COUNT(*) FROM master.dbo.sysprocesses"
        ' Case 2 has two spaces before dbo., and every case expects the bracketed or quoted
        ' trigger name back with its inner spaces.
        TestGetNameFromScript(testScripts, goodName, DatabaseObjectType.Trigger)
    End Sub

End Class

End Namespace
