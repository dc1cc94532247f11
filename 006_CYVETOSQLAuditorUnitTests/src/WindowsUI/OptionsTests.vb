Imports NUnit.Framework
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Common
Imports CYVETO.SQLAuditor.WindowsUI

Namespace WindowsUITests

''' <summary>
''' The Options form's saved settings, and the login and web registration that voting and the
''' registration wizard make against the licence server's stand-in.
''' </summary>
<TestFixture()> _
Public Class OptionsTests

    Public Class Runner
        Inherits MarshalByRefObject

        Public Function ReadCollation() As String
            Return Configuration.DatabaseCollation
        End Function

        ''' <summary>The login of the vote's LoginForm, then the wizard's web registration.</summary>
        Public Function LoginThenRegister() As String
            CYVETO.SQLAuditor.Common.Registration.LoginAsync("user@example.com", "secret")
            While CYVETO.SQLAuditor.Common.Registration.LastLoginResult = CYVETO.Framework.Registration.LoginResult.Processing
                Threading.Thread.Sleep(100)
            End While
            Dim result As String = CYVETO.SQLAuditor.Common.Registration.LastLoginResult.ToString()
            Dim component As New CYVETO.Framework.Registration.Registration(CYVETO.Framework.Registration.enumRegisterType.AdHoc, 20, _
                "CYVETO SQL Auditor", New Version(1, 0), String.Empty, String.Empty, String.Empty)
            Try
                result &= "," & component.UserRegisterInfo().ToString()
            Catch ex As Exception
                result &= "," & ex.Message
            End Try
            Return result
        End Function
    End Class

    Private Shared Function NewDomain() As AppDomain
        Dim setup As New AppDomainSetup
        setup.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory
        Return AppDomain.CreateDomain("Restart", Nothing, setup)
    End Function

    Private Shared Function NewRunner(ByVal domain As AppDomain) As Runner
        Return CType(domain.CreateInstanceAndUnwrap(GetType(Runner).Assembly.FullName, GetType(Runner).FullName), Runner)
    End Function

    <Test()> _
    Public Sub OptionSavedIsThereAfterRestart()
        Dim before As String = Configuration.DatabaseCollation
        ' What the Options form's OK does for its "non-USA English" default.
        Configuration.DatabaseCollation = Configuration.DatabaseCollationNonUSADefaultValue
        Dim domain As AppDomain = NewDomain()
        Try
            Assert.AreEqual(Configuration.DatabaseCollationNonUSADefaultValue, NewRunner(domain).ReadCollation())
        Finally
            AppDomain.Unload(domain)
            Configuration.DatabaseCollation = before
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Options form, adds a standard column with the tab's New button (or the buttons
    ''' named) and its edit form, then presses the form's OK or Cancel; returns the forms that
    ''' showed besides those two.
    ''' </summary>
    Private Shared Function AddStandardColumnThen(ByVal columnName As String, ByVal button As String, ByVal ParamArray clicks() As String) As String
        Return NewStandardColumnThen(Sub(f)
                                         f.Controls.Find("txtColumnName", True)(0).Text = columnName
                                         CType(f.Controls.Find("cmbDataType", True)(0), ComboBox).SelectedItem = "varchar"
                                         ButtonOf(f, "OK").PerformClick()
                                     End Sub, button, clicks)
    End Function

    ''' <summary>
    ''' Opens the Options form, presses the Standard Columns tab's New button (or the tab's and the
    ''' form's buttons named, in turn), hands its edit form to editForm and answers OK to any other
    ''' box, then presses the form's OK or Cancel; returns the forms that showed besides those two.
    ''' </summary>
    Private Shared Function NewStandardColumnThen(ByVal editForm As Action(Of Form), ByVal button As String, ByVal ParamArray clicks() As String) As String
        Dim shown As String = String.Empty
        Dim form As New NewOptionsForm
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If TypeOf f Is StandardColumnEditForm Then
                                           editForm(f)
                                       ElseIf f IsNot form Then
                                           shown &= f.GetType().Name
                                           f.DialogResult = DialogResult.OK
                                       End If
                                   Next
                               End Sub
        AddHandler form.Shown, Sub()
                                   CType(form.Controls.Find("dgdUserDefinedNamingConvention", True)(0), TabControl).SelectedTab = CType(form.Controls.Find("tpgStandardColumn", True)(0), TabPage)
                                   For Each click As String In If(clicks.Length = 0, New String() {"btnNewStandardColumn"}, clicks)
                                       If click.StartsWith("btn") Then CType(form.Controls.Find(click, True)(0), Button).PerformClick() Else ButtonOf(form, click).PerformClick()
                                   Next
                                   ButtonOf(form, button).PerformClick()
                               End Sub
        timer.Start()
        Try
            form.ShowDialog()
        Finally
            timer.Stop()
        End Try
        Return shown
    End Function

    Private Shared Function ButtonOf(ByVal form As Form, ByVal text As String) As Button
        Return form.Controls.Find("dataEntryControl1", True)(0).Controls.OfType(Of Button)().Single(Function(b) b.Text = text)
    End Function

    ''' <summary>A column added, then the tab's Reset to the four default columns, each kept by OK and not by Cancel.</summary>
    <Test()> _
    Public Sub StandardColumnChangesInOptionsAreKeptByOkAndNotByCancel()
        Dim dataFile As String = DataFileFixture.CopyDataFile()
        DataFileFixture.UseDataFile(dataFile)
        Configuration.IsNoDatabaseSelected = True
        ' OK reloads the rules page, which the program's start creates.
        GetType(NewOptionsForm).Assembly.GetType("CYVETO.SQLAuditor.WindowsUI.Startup").GetMethod("CreatePages", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
        Try
            Assert.AreEqual(String.Empty, AddStandardColumnThen("ModifiedBy", "OK"))
            Assert.AreEqual(String.Empty, AddStandardColumnThen("CancelledBy", "Cancel"))

            Dim kept As String = "SELECT COUNT(*) FROM tblOptionStandardColumns WHERE ColumnName = '{0}'"
            Assert.AreEqual(1, CInt(clsLocalDataHandling.GetScalarFromAccessDB(String.Format(kept, "ModifiedBy"), CommandType.Text)))
            Assert.AreEqual(0, CInt(clsLocalDataHandling.GetScalarFromAccessDB(String.Format(kept, "CancelledBy"), CommandType.Text)))

            NewStandardColumnThen(Nothing, "Cancel", "btnResetStandardColumn")
            Assert.AreEqual(1, CInt(clsLocalDataHandling.GetScalarFromAccessDB(String.Format(kept, "ModifiedBy"), CommandType.Text)))
            NewStandardColumnThen(Nothing, "OK", "btnResetStandardColumn")
            Assert.AreEqual(0, CInt(clsLocalDataHandling.GetScalarFromAccessDB(String.Format(kept, "ModifiedBy"), CommandType.Text)))
            Assert.AreEqual(4, CInt(clsLocalDataHandling.GetScalarFromAccessDB("SELECT COUNT(*) FROM tblOptionStandardColumns", CommandType.Text)))

            ' A column applied, then Reset in the same session, goes with the rest.
            Assert.AreEqual("MessageBoxForm", AddStandardColumnThen("AppliedBy", "OK", "btnNewStandardColumn", "&Apply", "btnResetStandardColumn"))
            Assert.AreEqual(4, CInt(clsLocalDataHandling.GetScalarFromAccessDB("SELECT COUNT(*) FROM tblOptionStandardColumns", CommandType.Text)))
        Finally
            CYVETOGeneral.RuleCollection = Nothing
            IO.File.Delete(dataFile)
        End Try
    End Sub

    ''' <summary>
    ''' The edit form of the tab's New button, while the sample already has a timestamp column: OK
    ''' stays off for a type picked before any name, and for a second timestamp once it is named.
    ''' </summary>
    <Test()> _
    Public Sub NewStandardColumnNeedsANameAndNoSecondTimestamp()
        Dim dataFile As String = DataFileFixture.CopyDataFile()
        DataFileFixture.UseDataFile(dataFile)
        Configuration.IsNoDatabaseSelected = True
        Dim okEnabled As New List(Of Boolean)
        Try
            NewStandardColumnThen(Sub(f)
                                      Dim dataType As ComboBox = CType(f.Controls.Find("cmbDataType", True)(0), ComboBox)
                                      dataType.SelectedItem = "char"
                                      okEnabled.Add(ButtonOf(f, "OK").Enabled)
                                      dataType.SelectedItem = "timestamp"
                                      f.Controls.Find("txtColumnName", True)(0).Text = "RowVersion"
                                      okEnabled.Add(ButtonOf(f, "OK").Enabled)
                                      ButtonOf(f, "Cancel").PerformClick()
                                  End Sub, "Cancel")
        Finally
            CYVETOGeneral.RuleCollection = Nothing
            IO.File.Delete(dataFile)
        End Try
        CollectionAssert.AreEqual(New Boolean() {False, False}, okEnabled)
    End Sub

    <Test()> _
    Public Sub PopularityOfRuleWithoutVotesShowsZeroPercent()
        Dim dataFile As String = DataFileFixture.CopyDataFile()
        DataFileFixture.UseDataFile(dataFile)
        Configuration.IsNoDatabaseSelected = True
        Try
            Using form As New NewOptionsForm
                form.Show()
                ' The data file holds no votes, so every rule counts 1 selection in 0 votes.
                StringAssert.StartsWith(String.Format("Popularity: {0} Agreement (1 in 0)", 0.0.ToString("P2")), form.Controls.Find("lblPopularityNotAllowNull", True)(0).Text)
            End Using
        Finally
            CYVETOGeneral.RuleCollection = Nothing
            IO.File.Delete(dataFile)
        End Try
    End Sub

    ''' <summary>
    ''' The custom date range: a relative start before a fixed end is accepted whatever the hidden
    ''' start picker holds, and Reset to Default gives the widest fixed range.
    ''' </summary>
    <Test()> _
    Public Sub CustomDateRangeTakesRelativeStartAndResetsToWidestRange()
        Configuration.IsCustomDateTimeValidationSelected = True
        Configuration.DateFrom = "-60"
        Configuration.DateTo = Date.Today.AddDays(-30).ToShortDateString()
        Try
            Using form As New DateDataEditForm
                form.Show()
                Assert.AreEqual("From 60 days in the past To " & Configuration.DateTo, form.Controls.Find("txtCustomDateData", True)(0).Text)

                CType(form.Controls.Find("btnDefault", True)(0), Button).PerformClick()
                Assert.IsTrue(CType(form.Controls.Find("radDateStartStatic", True)(0), RadioButton).Checked)
                Assert.AreEqual(Configuration.MaxValueOfSmallDateTime, CType(form.Controls.Find("dtpicketDateEndStatic", True)(0), DateTimePicker).Value)
            End Using
        Finally
            Configuration.IsSmallDateTimeValidationSelected = True
            Configuration.DateFrom = Configuration.DateFromDefaultValue
            Configuration.DateTo = Configuration.DateToDefaultValue
        End Try
    End Sub

    <Test()> _
    Public Sub LoginAndWebRegistrationAreRefusedByTheLicenceServer()
        Using standIn As New StandInDomain("CYVETO.Registration.WebService", "RegistrationWebService/Registration_v2.asmx")
            Dim result() As String = standIn.Create(Of Runner)().LoginThenRegister().Split(","c)
            ' LoginForm then shows "Can't connect to CYVETO servers..." and no contact is kept.
            Assert.AreEqual(CYVETO.Framework.Registration.LoginResult.ConnectionFailed.ToString(), result(0))
            StringAssert.Contains("refuses", result(1))
        End Using
    End Sub

End Class

End Namespace
