' Holds the application-wide state, constants and helpers that the forms share: registration
' checks, exit confirmation, saved window placement, SQL script templates and the status summary
' for rule results. CheckRego and About share the lazily built m_CYVETORegistration object, and
' CheckRego stores its outcome in g_RegoStatus. SetFormLocationSize writes a form's placement to
' tblFormLocationSize in the database named by gstrPathApp, and GetFormLocationSize reads it back
' from the same table. The script header, transaction prologue and epilogue constants are meant to
' wrap generated SQL in that order. A second module plays feedback sounds chosen by SoundType.
Option Compare Text
Option Explicit On

Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.Framework.Registration
Imports System.IO
Imports System.Xml
Imports Microsoft.Win32

Public Module CYVETOGeneral

    Public Enum CYVETORegistration2002Status
        Registered
        Trial
        TrialExpired
        IncorrectlyInstalled
    End Enum

    Public gstrProductName As String = "CYVETO SQL Auditor"
    Public gblnHasToProcess As Boolean = False

    ''' <summary>
    ''' Passed to the registration component's constructor as the number of trial uses, both in
    ''' CheckRego and in About.
    ''' </summary>
    Public Const intNoOfTrialUses As Integer = 20
    Public Const gstrProductDesc As String = "CYVETO SQL Auditor checks your Microsoft SQL Server database and helps you to tune it to get the best performance "
    Public Const gstrWWWProduct As String = "http://www.vendor.example/products"
    Public Const gstrWWWDocumentation As String = "http://www.vendor.example/sqlauditor"
    Public Const gstrWWWProductPurchase As String = "http://www.vendor.example/Products/frmProdSummary.asp?CategoryID=SQLTUN"
    ''' <summary>
    ''' Relative registry subkey path, with no hive; a caller must open it under a root key such as
    ''' Registry.CurrentUser.
    ''' </summary>
    Public Const gstrRegDataPath As String = "Software\CYVETO\NorreTor"

    ''' <summary>
    ''' The numeric values are compared against the Status column of rule result rows in
    ''' LoadStatusCombo, so the order of members must match the values stored in that column.
    ''' ShowAll is never a row status; it only labels the combined entry.
    ''' </summary>
    Public Enum StatusListType As Integer
        ShowProblem
        ShowGood
        ShowSkipped
        ShowNotSelected
        ShowAll
    End Enum

    ''' <summary>
    ''' Each member's numeric value indexes arrSoundFileName in CYVETOSound.playSound, so adding or
    ''' reordering members needs a matching change to that array, or the wrong file plays or the
    ''' index overruns.
    ''' </summary>
    Public Enum SoundType As Integer
        ApplicationOpen
        ApplicationClose
        LongProcessFinished
        CancelButtonClicked
        OKNextButtonClicked
        MessageBox
    End Enum

    ''' <summary>
    ''' Per-status counts produced by LoadStatusCombo from one pass over a result view.
    ''' </summary>
    Public Class RuleCheckingResults
        Public ProblemsNumber As Integer
        Public GoodNumber As Integer
        Public NotSelectedNumber As Integer
        Public SkippedNumber As Integer
    End Class

    ''' <summary>
    ''' Set by CheckRego only when it is called without the About dialog; a call with the dialog
    ''' reads the value left by the previous call.
    ''' </summary>
    Public g_RegoStatus As Framework.Registration.RegistrationStatus
    ''' <summary>
    ''' Set once the user has confirmed exit, so that later calls into ApplicationExitConfirm exit
    ''' without asking again.
    ''' </summary>
    Private bolConfirmAsked As Boolean
    Public gWizardFromPageRulesResult As Boolean
    Public m_CYVETORegistration As Framework.Registration.Registration
    Public Const FOREIGN_KEY_WARNING1 As String = "** The referenced and referencing columns in the foreign key must be the same data type."
    Public Const FOREIGN_KEY_WARNING2 As String = "** If Error Encountered, no changes have been made:" & vbCrLf & _
                                                  "**" & vbCrLf & _
                                                  "** Usually this is because the relationship cannot be created." & vbCrLf & _
                                                  "** The error will be:" & vbCrLf & _
                                                  "**   Introducing FOREIGN KEY constraint '<constraintname>' on " & vbCrLf & _
                                                  "**   table '<tablename>' may cause cycles or multiple cascade paths." & vbCrLf & _
                                                  "**   Specify ON DELETE NO ACTION or ON UPDATE NO ACTION, or modify other" & vbCrLf & _
                                                  "**   FOREIGN KEY constraints." & vbCrLf & _
                                                  "**" & vbCrLf & _
                                                  "** This is a SQL Server Limitation (from Books Online):" & vbCrLf & _
                                                  "**   The 'ON UPDATE CASCADE' or 'ON DELETE CASCADE' clauses cannot" & vbCrLf & _
                                                  "**   be added to all relationships because a table cannot appear more than" & vbCrLf & _
                                                  "**   one time in a list of all the cascading referential actions that are" & vbCrLf & _
                                                  "**   started by either a DELETE or an UPDATE statement." & vbCrLf & _
                                                  "**" & vbCrLf & _
                                                  "** More information:" & vbCrLf & _
                                                  "**   http://support.microsoft.com/default.aspx?scid=kb;en-us;321843"

    ''' <summary>
    ''' Format strings whose {0} takes the number of relationships changed.
    ''' </summary>
    Public Const CASCADE_UPDATE_ADDED As String = "{0} CASCADE UPDATE Relationships added."
    Public Const CASCADE_UPDATE_REMOVED As String = "{0} CASCADE UPDATE Relationships removed."
    Public Const CASCADE_DELETE_ADDED As String = "{0} CASCADE DELETE Relationships added."
    Public Const CASCADE_DELETE_REMOVED As String = "{0} CASCADE DELETE Relationships removed."

    Public Const DEFAULT_OWNERNAME As String = "dbo"

    ''' <summary>
    ''' Format with {0} as the script title, which appears both in the block comment and in the
    ''' PRINT line, and {1} as the database name placed inside square brackets for USE.
    ''' </summary>
    Public Const cstrSCRIPT_HEADER As String = _
    "/*" & vbCrLf & _
    "** CYVETO SQL Auditor autogenerated script - http://www.vendor.example/SQLAuditor" & Microsoft.VisualBasic.vbCrLf & _
    "** {0}" & vbCrLf & _
    "*/" & vbCrLf & vbCrLf & _
    "PRINT '{0}'" & vbCrLf & vbCrLf & _
    "USE [{1}]" & vbCrLf & _
    "GO" & vbCrLf & vbCrLf

    ''' <summary>
    ''' Prologue for generated scripts: the session options are set and committed in their own
    ''' transaction, then a fresh transaction is opened for the script body. With XACT_ABORT ON, a
    ''' runtime error in the body rolls back that whole transaction.
    ''' </summary>
    Public Const cstrSET_XACT_ABORT_ON As String = _
        "BEGIN TRANSACTION" & vbCrLf & _
        "SET QUOTED_IDENTIFIER ON" & vbCrLf & _
        "SET TRANSACTION ISOLATION LEVEL SERIALIZABLE" & vbCrLf & _
        "SET ARITHABORT ON" & vbCrLf & _
        "SET NUMERIC_ROUNDABORT OFF" & vbCrLf & _
        "SET CONCAT_NULL_YIELDS_NULL ON" & vbCrLf & _
        "SET ANSI_NULLS ON" & vbCrLf & _
        "SET ANSI_PADDING ON" & vbCrLf & _
        "SET ANSI_WARNINGS ON" & vbCrLf & _
        "SET XACT_ABORT ON " & vbCrLf & vbCrLf & _
        "SET NOCOUNT OFF " & vbCrLf & _
        "COMMIT " & vbCrLf & _
        "BEGIN TRANSACTION" & vbCrLf & vbCrLf

    Public Const cstrSET_XACT_ABORT_OFF As String = vbCrLf & _
        "SET XACT_ABORT OFF " & vbCrLf & _
        "IF @@TRANCOUNT > 0" & vbCrLf & _
        "BEGIN" & vbCrLf & _
            vbTab & "PRINT 'Committing Transaction'" & vbCrLf & _
            vbTab & "COMMIT TRANSACTION" & vbCrLf & _
            vbTab & "PRINT 'Transaction Committed'" & vbCrLf & _
        "END" & vbCrLf

    Public SQLServerCurr As SQLSchemaServer

    Public SAMPLES_DB_NAME As String = CYVETO.SQLAuditor.Common.Configuration.SAMPLES_DB_NAME

    ''' <summary>
    ''' Parenthesised list of column xtype codes, ready to follow IN in a query that picks
    ''' character-type columns.
    ''' </summary>
    Public Const gstrCharacterTypeColumnXType As String = "(35, 99, 167, 175, 231, 239)"
    Public gstrProcessTime As String

    ''' <summary>
    ''' While True, both ApplicationExitConfirm overloads return at once, so closing one form to
    ''' open another neither prompts nor cancels the close.
    ''' </summary>
    Public g_IsFormSwitching As Boolean = False


    ''' <summary>
    ''' The initializer sets only the backing field, so CommonFactory.ConnectionString is not
    ''' updated until the property setter runs.
    ''' </summary>
    Private m_gstrCnnStrAccessAuditorData As String = Common.Configuration.CnnStrAccessAuditorData
    Public Property gstrCnnStrAccessAuditorData As String
        Get
            Return m_gstrCnnStrAccessAuditorData
        End Get
        Set(ByVal value As String)
            m_gstrCnnStrAccessAuditorData = value
            ' Keeps the shared factory's connection string in step with this property; assigning
            ' the backing field directly would leave the two out of step.
            RAD.Common.CommonFactory.ConnectionString = value
        End Set
    End Property
    Public gstrPathApp As String = Common.Configuration.CnnStrAccessAppInfo
    Public gintLocalDataConnectinTimeOut As Integer = 5

    Public gLastRuleExecuteTimeTaken As New TimeSpan()
    Private m_gRuleCollection As Rules.SQLAuditorRuleCollection

    ''' <summary>
    ''' Created on first read, so callers never get Nothing; assigning Nothing makes the next read
    ''' build a new, empty collection.
    ''' </summary>
    Public Property RuleCollection() As Rules.SQLAuditorRuleCollection
        Get
            If m_gRuleCollection Is Nothing Then
                m_gRuleCollection = New Rules.SQLAuditorRuleCollection()
            End If

            Return m_gRuleCollection
        End Get
        Set(ByVal Value As Rules.SQLAuditorRuleCollection)
            m_gRuleCollection = Value
        End Set
    End Property
    Public Function IsUserAdmin() As Boolean
        Dim dom As AppDomain = Threading.Thread.GetDomain()
        ' Sets the principal policy so that Thread.CurrentPrincipal yields a WindowsPrincipal and
        ' the cast below succeeds.
        dom.SetPrincipalPolicy(System.Security.Principal.PrincipalPolicy.WindowsPrincipal)

        Dim principal As System.Security.Principal.WindowsPrincipal = CType(Threading.Thread.CurrentPrincipal, System.Security.Principal.WindowsPrincipal)
        Dim IsAdmin As Boolean = principal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)

        Return IsAdmin
    End Function

    ''' <summary>
    ''' Returns True for users who are not local administrators without consulting registration at
    ''' all. For administrators, True means a Registered or Trial status; an expired trial shows an
    ''' error and returns False, an incorrect install returns False silently, and an unrecognised
    ''' status shows a stop message and returns False, the function's default value.
    ''' </summary>
    Public Function CheckRego(ByVal showAboutDialog As Boolean) As Boolean
        If Not IsUserAdmin() Then
            Return True
        End If

        Dim bln2002_CYVETORegoUpdate As Boolean = False

        ' The registration object is built once and then reused by later calls and by About.
        If IsNothing(CYVETOGeneral.m_CYVETORegistration) Then
            m_CYVETORegistration = New Framework.Registration.Registration(enumRegisterType.AdHoc, intNoOfTrialUses, _
                gstrProductName, New System.Version(Application.ProductVersion), _
                gstrProductDesc, gstrWWWDocumentation, gstrWWWProduct)
        End If

        Dim strAppData As String
        ' Replace with the product's registration key bytes.
        Dim snkAppData As Byte() = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
            &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

        If showAboutDialog Then
            ' With the dialog shown, the returned string is not decrypted, and g_RegoStatus keeps
            ' the value from the previous call, which the Select below then evaluates.
            strAppData = m_CYVETORegistration.IsRegistered(showAboutDialog)
        Else

            ' Decrypts the registration component's raw result with the key bytes above to get the
            ' status the Select below acts on.
            g_RegoStatus = m_CYVETORegistration.Decrypt(m_CYVETORegistration.IsRegistered, snkAppData)
        End If

        Select Case g_RegoStatus
            Case Framework.Registration.RegistrationStatus.Registered, Framework.Registration.RegistrationStatus.Trial
                CheckRego = True
            Case Framework.Registration.RegistrationStatus.TrialExpired
                MessageBox.Show(String.Format("This software has expired."), Application.ProductName & " " & _
                New System.Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Error)
                CheckRego = False
            Case Framework.Registration.RegistrationStatus.IncorrectlyInstalled
                CheckRego = False
            Case Else
                SqlAuditorMessageBox.ShowStop(String.Format("Unrecognised registration code returned by CYVETO Registration component: '{0}'", g_RegoStatus))
        End Select
        Exit Function
    End Function

    ''' <summary>
    ''' Setting the attributes to Normal clears every other attribute as well, such as Hidden or
    ''' Archive, not only ReadOnly.
    ''' </summary>
    Private Sub MakeFileWritable( _
        ByVal strFilePath As String)

        If (File.GetAttributes(strFilePath) And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            File.SetAttributes(strFilePath, FileAttributes.Normal)
        End If
    End Sub

    Public Function NorreTorVersion() As String
        Dim productVersion As Version = New Version(Application.ProductVersion)
        Dim strNorreTorVersion As String
        strNorreTorVersion = productVersion.Major & "." & productVersion.Minor

        NorreTorVersion = strNorreTorVersion
    End Function

    ''' <summary>
    ''' Overload for form closing handlers: when the user declines, e.Cancel is set so the form
    ''' stays open. Application.Exit closes the open forms, and a closing handler that calls back
    ''' here finds bolConfirmAsked already True and exits without a second prompt.
    ''' </summary>
    Public Sub ApplicationExitConfirm(ByVal e As System.ComponentModel.CancelEventArgs)
        If g_IsFormSwitching Then Exit Sub
        If bolConfirmAsked = False Then
            If MessageBox.Show("Do you want to Exit CYVETO SQL Auditor?", Application.ProductName & " " & New System.Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                bolConfirmAsked = True
                CYVETOSound.playSound(CYVETOGeneral.SoundType.ApplicationClose)
                Application.Exit()
            Else
                CYVETOSound.playSound(CYVETOGeneral.SoundType.CancelButtonClicked)
                e.Cancel = True
            End If
        Else
            CYVETOSound.playSound(CYVETOGeneral.SoundType.ApplicationClose)
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the overload above for menu or button handlers; with no event to cancel,
    ''' declining only plays the cancel sound.
    ''' </summary>
    Public Sub ApplicationExitConfirm()
        If g_IsFormSwitching Then Exit Sub
        If bolConfirmAsked = False Then
            If MessageBox.Show("Do you want to Exit CYVETO SQL Auditor?", Application.ProductName & " " & New System.Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                bolConfirmAsked = True
                CYVETOSound.playSound(CYVETOGeneral.SoundType.ApplicationClose)
                Application.Exit()
            Else
                CYVETOSound.playSound(CYVETOGeneral.SoundType.CancelButtonClicked)
            End If
        Else
            CYVETOSound.playSound(CYVETOGeneral.SoundType.ApplicationClose)
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' When no registration object exists yet, administrators get nothing and other users get a new
    ''' object and its About dialog. Once the object exists, the dialog is shown, registration is
    ''' checked again with the dialog flag, and the excluded-tables string is rebuilt.
    ''' </summary>
    Public Sub About()
        If m_CYVETORegistration Is Nothing Then
            If Not IsUserAdmin() Then
                m_CYVETORegistration = New Framework.Registration.Registration(enumRegisterType.AdHoc, intNoOfTrialUses, _
                gstrProductName, New System.Version(Application.ProductVersion), _
                gstrProductDesc, gstrWWWDocumentation, gstrWWWProduct)

                m_CYVETORegistration.ShowAbout()
            End If

        Else

            m_CYVETORegistration.ShowAbout()

            CYVETOGeneral.CheckRego(True)

            clsLocalDataHandling.SetExcludedTablesString()
        End If


    End Sub

    ''' <summary>
    ''' Appends the site suffix only once, so calling it on every title change does not pile up
    ''' repeated suffixes.
    ''' </summary>
    Public Sub KeepWWWTextRight(ByRef frm As System.Windows.Forms.Form)
        Dim _strText As String = "www.vendor.example"
        If frm.Text.EndsWith(_strText) Then Exit Sub
        frm.Text &= " - " & _strText
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel dark line and then a 1-pixel light line over the same points, so the light
    ''' line sits over the dark one and gives an etched border; each pen is disposed right after
    ''' use.
    ''' </summary>
    Public Sub DrawFrameBorderLine(ByRef e As PaintEventArgs, ByVal pntStart As Point, ByVal pntEnd As Point)
        Dim pn As New Pen(Color.FromKnownColor(System.Drawing.KnownColor.ControlDark), 2)
        e.Graphics.DrawLine(pn, pntStart, pntEnd)
        pn.Dispose()

        Dim pn1 As New Pen(Color.FromKnownColor(System.Drawing.KnownColor.ControlLightLight), 1)
        e.Graphics.DrawLine(pn1, pntStart, pntEnd)
        pn1.Dispose()
    End Sub

    ''' <summary>
    ''' Inserts or updates one row per form name. The numeric values are concatenated into the SQL,
    ''' and only FormName is passed as a parameter. Maximized is stored as -1 or 0.
    ''' </summary>
    Public Sub SetFormLocationSize(ByRef formCurrent As Form, ByVal nameFormGroup As String)
        Dim strSql As String
        Dim strSqlInsert As String

        Dim countRecord As Integer
        Dim cnnAppInfo As New OleDb.OleDbConnection(gstrPathApp)

        Dim cmdSelect As OleDb.OleDbCommand
        Dim cmdInsert As OleDb.OleDbCommand
        Dim cmdUpdate As OleDb.OleDbCommand
        Dim maximized As Int16 = 0

        'Find if the currentrecord exist
        strSql = "SELECT COUNT(*) FROM tblFormLocationSize WHERE FormName=?"
        cmdSelect = New OleDb.OleDbCommand(strSql, cnnAppInfo)
        cmdSelect.Parameters.AddWithValue("@FormName", If(nameFormGroup, String.Empty))

        Try
            cnnAppInfo.Open()
            ' If this query fails, the error is shown, countRecord stays 0, and the method goes on
            ' to try an insert.
            countRecord = CInt(cmdSelect.ExecuteScalar)
        Catch oleExc As OleDb.OleDbException
            MessageBox.Show(oleExc.ToString, Application.ProductName & " " & New System.Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If cnnAppInfo.State = ConnectionState.Open Then cnnAppInfo.Close()
        End Try

        Dim locCurrent As Point = formCurrent.Location
        Dim sizeCurrent As Size = formCurrent.Size

        If formCurrent.WindowState = FormWindowState.Maximized Then maximized = -1

        If countRecord = 0 Then
            strSql = "INSERT INTO tblFormLocationSize (FormName, LocationX, LocationY, SizeHeight, SizeWidth, Maximized) VALUES(?," & locCurrent.X.ToString & "," & locCurrent.Y.ToString & "," & sizeCurrent.Height.ToString & "," & sizeCurrent.Width.ToString & ", " & maximized & ")"
        Else
            ' A maximized form only updates its flag, so the stored location and size keep the
            ' last normal-window values. A maximized form seen for the first time is inserted with
            ' its current, maximized bounds.
            If maximized = 0 Then
                strSql = "UPDATE tblFormLocationSize SET LocationX=" & locCurrent.X.ToString & ", LocationY=" & locCurrent.Y.ToString & ", SizeHeight=" & sizeCurrent.Height.ToString & ", SizeWidth=" & sizeCurrent.Width.ToString & ", Maximized = " & maximized & " WHERE FormName=?"
            Else
                strSql = "UPDATE tblFormLocationSize SET Maximized = " & maximized & " WHERE FormName=?"
            End If
        End If

        cmdUpdate = New OleDb.OleDbCommand(strSql, cnnAppInfo)
        cmdUpdate.Parameters.AddWithValue("@FormName", If(nameFormGroup, String.Empty))
        cmdInsert = New OleDb.OleDbCommand(strSqlInsert, cnnAppInfo)

        Try
            cnnAppInfo.Open()
            cmdUpdate.ExecuteNonQuery()
        Catch oleExc As OleDb.OleDbException
            MessageBox.Show("Please double-check Read-Only attribute on NorreTorAppInfo2002.mdb file. It should be unchecked.", Application.ProductName & " " & New System.Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If cnnAppInfo.State = ConnectionState.Open Then cnnAppInfo.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Applies every matching row to the form; with no row for the name, the form is left as it is.
    ''' The location is applied as stored, and only the size is trimmed to fit the primary screen.
    ''' </summary>
    Public Sub GetFormLocationSize(ByRef formCurrent As Form, ByVal nameFormGroup As String)
        Dim strSql As String

        Dim cnnAppInfo As New OleDb.OleDbConnection(gstrPathApp)

        strSql = "SELECT * FROM tblFormLocationSize WHERE FormName=?"

        Dim cmdSelect As New OleDb.OleDbCommand(strSql, cnnAppInfo)
        cmdSelect.Parameters.AddWithValue("@FormName", If(nameFormGroup, String.Empty))
        Dim dtrReader As OleDb.OleDbDataReader

        Dim locCurrent As New Point
        Dim sizeCurrent As New Size

        Try
            cnnAppInfo.Open()
            dtrReader = cmdSelect.ExecuteReader

            While dtrReader.Read
                locCurrent.X = CInt(dtrReader("LocationX"))
                locCurrent.Y = CInt(dtrReader("LocationY"))

                formCurrent.Location = locCurrent

                sizeCurrent.Width = CInt(dtrReader("SizeWidth"))
                sizeCurrent.Height = CInt(dtrReader("SizeHeight"))

                ' Trims the width so the right edge stays on the primary screen: with X at 1200, a
                ' stored width of 900 and a screen width of 1920, 2100 exceeds 1920, so the width
                ' becomes 720. The height is trimmed the same way below.
                If locCurrent.X + sizeCurrent.Width > Screen.PrimaryScreen.Bounds.Width Then _
                    sizeCurrent.Width = Screen.PrimaryScreen.Bounds.Width - locCurrent.X
                If locCurrent.Y + sizeCurrent.Height > Screen.PrimaryScreen.Bounds.Height Then _
                    sizeCurrent.Height = Screen.PrimaryScreen.Bounds.Height - locCurrent.Y

                formCurrent.Size = sizeCurrent

                ' The -1 written by SetFormLocationSize converts to True here, so the window is
                ' maximized after the normal bounds are set.
                If CBool(dtrReader("Maximized")) Then
                    formCurrent.WindowState = FormWindowState.Maximized
                End If
            End While
        Catch oleExc As OleDb.OleDbException
            MessageBox.Show(oleExc.ToString, Application.ProductName & " " & New System.Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If cnnAppInfo.State = ConnectionState.Open Then cnnAppInfo.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Looks for the updater executable in the folder that holds the running program, found by
    ''' cutting the executable path at its last separator. A missing file or a failed start is
    ''' reported in a message box, not thrown.
    ''' </summary>
    Public Sub AppUpdate()
        Dim path As String = System.Windows.Forms.Application.ExecutablePath

        Dim index As Integer = path.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
        path = path.Substring(0, index)
        path = path & System.IO.Path.DirectorySeparatorChar & "WiseUpdt.exe"

        If Not System.IO.File.Exists(path) Then
            MessageBox.Show("The WISE updater was not found at: " & path, _
                Application.ProductName & " " & _
                New System.Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            Process.Start(path)
        Catch ex As Exception
            MessageBox.Show("There was an error running the WISE updater at: " & path & Environment.NewLine & ex.Message, _
                Application.ProductName & " " & _
                New System.Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
        End Try
    End Sub

    ' READ NODE
    '<Settings>
    '
    '	<SQLAuditor>
    '		<C1>
    '			<SelectedRuleKeys>
    '				TblDefault,ColDefault
    '			</SelectedRuleKeys>
    '			<Width>
    '				1500
    '			</Width>
    '		</C1>
    '		<T1>
    '			<Width>
    '				3000
    '			</Width>
    '		</T1>
    '		<P1>
    '			<Width>
    '				2000
    '			</Width>
    '		</P1>
    '	</SQLAuditor>
    '</Settings>
    Private Function ReadSettingFromXMLFile( _
ByVal FileName As String, _
ByVal ColumnsXPath As String) As String

        ' Returns an empty string when the node is missing or the file is not found; other
        ' exceptions, such as malformed XML or a bad XPath, reach the caller.
        Dim _strReturn As String = String.Empty

        Try
            Dim xmlDoc As New XmlDocument
            ' With no resolver, external DTDs and entities referenced by the file are not fetched
            ' while loading.
            xmlDoc.XmlResolver = Nothing

            xmlDoc.Load(FileName)

            Dim _xmlNode As XmlNode = xmlDoc.SelectSingleNode(ColumnsXPath)
            If _xmlNode Is Nothing Then Exit Try

            ' InnerText is not trimmed, so for the sample above the XPath
            ' /Settings/SQLAuditor/C1/Width yields 1500 together with the surrounding line breaks
            ' and tabs.
            _strReturn = _xmlNode.InnerText

        Catch FNFEx As FileNotFoundException
        Finally

        End Try

        Return _strReturn
    End Function

    ''' <summary>
    ''' Counts the rows of the view by their Status value; rows whose status matches none of the
    ''' four cases are not counted. It also builds five labelled entries with those counts and
    ''' returns the counts as a RuleCheckingResults.
    ''' </summary>
    Public Function LoadStatusCombo(ByVal dvwSummary As DataView) As RuleCheckingResults

        Dim dtbStatusStatus As New DataTable()
        Dim dtrStatusNewRow As System.Data.DataRow
        Dim dtrStatusRowView As DataRowView

        dtbStatusStatus.Columns.Add("StatusID", Type.GetType("System.Int32"))
        dtbStatusStatus.Columns.Add("StatusDescription", Type.GetType("System.String"))

        Dim _intNotSelectedNumber As Integer
        Dim _intGoodNumber As Integer
        Dim _intProblemsNumber As Integer
        Dim _intSkippedNumber As Integer

        LoadStatusCombo = New RuleCheckingResults
        For Each dtrStatusRowView In dvwSummary
            Select Case dtrStatusRowView("Status")
                Case StatusListType.ShowProblem
                    _intProblemsNumber += 1
                    LoadStatusCombo.ProblemsNumber += 1

                Case StatusListType.ShowGood
                    _intGoodNumber += 1
                    LoadStatusCombo.GoodNumber += 1

                Case StatusListType.ShowNotSelected
                    _intNotSelectedNumber += 1
                    LoadStatusCombo.NotSelectedNumber += 1

                Case StatusListType.ShowSkipped
                    _intSkippedNumber += 1
                    LoadStatusCombo.SkippedNumber += 1
            End Select
        Next

        ' Each label carries its count, for example "Show Problems (3)". With 3 problems, 5 good,
        ' 1 skipped and 2 not selected, the last entry reads "Show All (11)".
        dtrStatusNewRow = dtbStatusStatus.NewRow
        dtrStatusNewRow("StatusID") = StatusListType.ShowProblem
        dtrStatusNewRow("StatusDescription") = "Show Problems (" & _intProblemsNumber & ")"
        dtbStatusStatus.Rows.Add(dtrStatusNewRow)

        dtrStatusNewRow = dtbStatusStatus.NewRow
        dtrStatusNewRow("StatusID") = StatusListType.ShowGood
        dtrStatusNewRow("StatusDescription") = "Show Good (" & _intGoodNumber & ")"
        dtbStatusStatus.Rows.Add(dtrStatusNewRow)

        dtrStatusNewRow = dtbStatusStatus.NewRow
        dtrStatusNewRow("StatusID") = StatusListType.ShowSkipped
        dtrStatusNewRow("StatusDescription") = "Show Skipped (" & _intSkippedNumber & ")"
        dtbStatusStatus.Rows.Add(dtrStatusNewRow)

        dtrStatusNewRow = dtbStatusStatus.NewRow
        dtrStatusNewRow("StatusID") = StatusListType.ShowNotSelected
        dtrStatusNewRow("StatusDescription") = "Show Not Selected (" & _intNotSelectedNumber & ")"
        dtbStatusStatus.Rows.Add(dtrStatusNewRow)

        dtrStatusNewRow = dtbStatusStatus.NewRow
        dtrStatusNewRow("StatusID") = StatusListType.ShowAll
        dtrStatusNewRow("StatusDescription") = "Show All (" & _intProblemsNumber + _intGoodNumber + _intSkippedNumber + _intNotSelectedNumber & ")"
        dtbStatusStatus.Rows.Add(dtrStatusNewRow)

        ' Usage is logged only after a rule run has recorded a time. The second count sent joins
        ' problems and skipped, so with the numbers above the call gets 5 and 4, and not-selected
        ' rows are left out.
        If gLastRuleExecuteTimeTaken.Ticks > 0 Then
            UsageLogManager.SendUsageLoggingRules(gLastRuleExecuteTimeTaken, _intGoodNumber, _intProblemsNumber + _intSkippedNumber)

        End If

        Exit Function
    End Function

    Public Sub SetConnectionOptions()
    End Sub

End Module

''' <summary>
''' Plays the feedback sound matching a SoundType, but only when sound feedback is switched on in
''' the configuration.
''' </summary>
Public Module CYVETOSound

    Public Declare Function sndPlaySound Lib "winmm.dll" _
(ByVal lpszSoundName As String, _
ByVal uFlags As Integer) As Integer

    ''' <summary>
    ''' With this flag, sndPlaySound returns at once and the sound plays in the background, so the
    ''' caller's UI is not held up.
    ''' </summary>
    Private Const SND_ASYNC As Long = &H1

    Public Sub playSound(ByVal SoundFileIndex As CYVETOGeneral.SoundType)
        If Common.Configuration.IsProvideFeedbackWithSound = False Then
            Exit Sub
        End If

        Dim arrSoundFileName As String() = {"CYVETOApplicationOpened_dooropen.wav", "CYVETOApplicationClosed_doorslam.wav", "CYVETOLongProcessFinished01_ChatWhsp.wav", "CYVETODataCancelButton_Cancel.wav", "CYVETODataOKAndNextButton_SoftClick_sound112.wav", "CYVETODataValidation_ForAnyMsgBox_OriginatedFromLookout.wav"}
        Dim strSoundFileName As String
        Dim strSoundFilePath As String

        ' The enum value indexes the array directly, so the array order must follow SoundType.
        strSoundFileName = arrSoundFileName(CType(SoundFileIndex, Integer))
        ' Every "\bin" in the startup path is removed before Sounds\ is appended; for a startup
        ' path of C:\App\bin this gives C:\App\Sounds\.
        strSoundFilePath = System.IO.Path.Combine(Application.StartupPath.Replace("\bin", ""), "Sounds\")

        ' The return value of sndPlaySound is ignored, so a missing sound file fails silently.
        sndPlaySound(strSoundFilePath & strSoundFileName, SND_ASYNC)
    End Sub
End Module
