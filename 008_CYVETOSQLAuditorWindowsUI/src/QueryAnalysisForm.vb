Option Compare Text

#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports CYVETO.Framework.WindowsUI
Imports FuelAdvance.Components.Windows.Wizards
Imports CYVETO.Framework.WindowsUI.WizardForms
Imports System.Drawing
Imports CYVETO.SQLAuditor.RAD.Common

#End Region

#Region " Class Definition "

Friend Class QueryAnalysisForm
	Inherits TaskForm
	Friend Shared sharedQueryAnalysisForm As QueryAnalysisForm

#Region " Methods "

#Region " New "

	Public Sub New()
		MyBase.New()
		Me.confirmWhenClosing = True
	End Sub

#End Region

#End Region
	' Non thread safe parameter passing
#Region " Fields "
	''' <summary>
	''' The click handlers read the script from this shared page, so it must be assigned before
	''' btnCopy or btnQueryAnalyzer is clicked.
	''' </summary>
	Protected Shared m_wizardPage As PageQueryAnalyzer
	Protected Shared m_location As Point
	Protected Shared m_size As Size
	Friend m_confirmReloadSchema As Boolean ' When the ISQL is run should the SchemaData be reloaded.

#End Region

#Region " Methods "

#Region " Public Methods "

#Region " ShowQueryAnalysis "

	Public Shared Function ShowQueryAnalysis(ByVal frm As Form, ByVal rule As Business.Rules.SQLAuditorRuleBase, ByVal confirmReloadSchema As Boolean) As DialogResult

		Dim start As DateTime = DateTime.Now

		' The CType throws if frm is not a WizardForm.
		Dim wizFrm As WizardForm = CType(frm, WizardForm)

		Startup.PageQueryAnalyzer.SetQueryAnalysisNextPage(wizFrm.WizardHost, rule.ScriptGenerate, rule.IsRunScript, confirmReloadSchema)

		wizFrm.SetTimeTakenCaption(DateTime.Now.Subtract(start))

		' The review goes on in the wizard's own pages, so the form's result is Yes only once it has
		' been closed with Finish.
		Return wizFrm.DialogResult
	End Function

	Public Shared Function ShowQueryAnalysis(ByVal frm As Form, ByVal script As String, ByVal confirmReloadSchema As Boolean, ByVal timeTaken As TimeSpan) As DialogResult

		Dim start As DateTime = DateTime.Now

		Dim wizFrm As WizardForm = CType(frm, WizardForm)

		' The run-script flag is always True for a raw script.
		Startup.PageQueryAnalyzer.SetQueryAnalysisNextPage(wizFrm.WizardHost, script, True, confirmReloadSchema)

		' The time spent here is added to the caller's earlier timeTaken.
		wizFrm.SetTimeTakenCaption(DateTime.Now.Subtract(start).Add(timeTaken))

		' The review goes on in the wizard's own pages, so the form's result is Yes only once it has
		' been closed with Finish.
		Return wizFrm.DialogResult
	End Function

#End Region

#End Region

#Region " Private Methods "

#Region " CopyScript "

	Private Sub CopyScript(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopy.Click

		' True keeps the text on the clipboard after the application exits.
		Clipboard.SetDataObject(m_wizardPage.txtScript.Text, True)

		MessageBox.Show("The Script was copied to the Clipboard.", Application.ProductName & " " & (New Version(Application.ProductVersion)).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub

#End Region

	Private Shared Function QuoteArgument(ByVal value As String) As String
		If value Is Nothing Then
			value = String.Empty
		End If
		' Wraps the value in double quotes and backslash-escapes inner quotes so that spaces
		' stay in one argument, e.g. my "db" becomes "my \"db\"". Backslashes before a quote or
		' at the end are doubled, e.g. pa\ becomes "pa\\". Nothing becomes "", so the flag
		' still gets a value.
		Dim escaped As String = System.Text.RegularExpressions.Regex.Replace(value, "(\\*)""", "$1$1\""")
		escaped = System.Text.RegularExpressions.Regex.Replace(escaped, "(\\+)$", "$1$1")
		Return """" & escaped & """"
	End Function

	Private Sub btnQueryAnalyzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQueryAnalyzer.Click

		Dim sCmd As String = "isql.exe"
		Dim sArgs_ As New System.Text.StringBuilder
		Dim sPath As String = System.Environment.GetEnvironmentVariable("TEMP")

		Dim cnnString As New CYVETO.Framework.Data.ConnectionString(CYVETO.SQLAuditor.Business.WorkingDatabaseSettings.CnnString)
		Dim integrated As String = cnnString.PropertyValue("Integrated Security", String.Empty)
		Dim user As String = cnnString.PropertyValue("User ID", String.Empty)
		Dim pwd As String = cnnString.PropertyValue("Password", String.Empty)
		Dim server As String = cnnString.PropertyValue("Data Source", String.Empty)
		Dim database As String = cnnString.PropertyValue("Initial Catalog", String.Empty)

		' An unset TEMP gives Nothing, which compares equal to String.Empty, so the startup
		' folder is used instead.
		If sPath = String.Empty Then
			sPath = System.Windows.Forms.Application.StartupPath
		End If

		sPath = sPath & "\NorreTorScript.sql"

		If System.IO.File.Exists(sPath) Then
			System.IO.File.Delete(sPath)
		End If

		Dim sOut As New System.IO.StreamWriter(sPath)
		sOut.WriteLine(m_wizardPage.txtScript.Text)
		sOut.Close()

		sArgs_.Append("-S ")
		sArgs_.Append(QuoteArgument(server))
		sArgs_.Append(" -d ")
		sArgs_.Append(QuoteArgument(database))
		sArgs_.Append(" ")

		If integrated.ToUpper = "SSPI" OrElse integrated.ToUpper = "TRUE" OrElse integrated.ToUpper = "YES" Then
			sArgs_.Append("-E")
		Else
			sArgs_.Append("-U ")
			sArgs_.Append(QuoteArgument(user))
			sArgs_.Append(" -P ")
			sArgs_.Append(QuoteArgument(pwd))
		End If
		' The -f switch is added for every version except SQL Server 2005, the same rule as in
		' RunScript.
		If CYVETO.SQLAuditor.Business.clsLocalDataHandling.GetSQLServerVersion(CYVETO.SQLAuditor.Business.WorkingDatabaseSettings.CnnString) <> Global.Microsoft.ApplicationBlocks.Data.SqlHelper.SQLServerVersion.SQLServer2005 Then
			sArgs_.Append(" -f")
		End If
		sArgs_.Append(" ")
		sArgs_.Append(QuoteArgument(sPath))

		Try
			Dim isqlPath As String = CYVETO.SQLAuditor.Business.clsLocalDataHandling.ISQLFileName

			Dim pInfo As New System.Diagnostics.ProcessStartInfo
			pInfo.Arguments = sArgs_.ToString
			pInfo.FileName = isqlPath
			' With UseShellExecute off, FileName must point to an executable. A bad path
			' raises the Win32Exception caught below.
			pInfo.UseShellExecute = False
			System.Diagnostics.Process.Start(pInfo)

		Catch ex As System.ComponentModel.Win32Exception
			MsgBox("Query Analyzer could not be found. Please set the location of Query Analyzer in the Tools>Options", MsgBoxStyle.Exclamation)
		End Try

	End Sub

	Friend Shared Sub RunScript(ByVal script As String)

		' Nothing is written or launched when no database is selected.
		If Common.Configuration.IsNoDatabaseSelected Then
			Return
		End If

		Dim sArgs_ As New System.Text.StringBuilder
		Dim sPath As String = System.Environment.GetEnvironmentVariable("TEMP")

		Dim cnnString As New CYVETO.Framework.Data.ConnectionString(CYVETO.SQLAuditor.Business.WorkingDatabaseSettings.CnnString)
		Dim integrated As String = cnnString.PropertyValue("Integrated Security", String.Empty)
		Dim user As String = cnnString.PropertyValue("User ID", String.Empty)
		Dim pwd As String = cnnString.PropertyValue("Password", String.Empty)
		Dim server As String = cnnString.PropertyValue("Data Source", String.Empty)
		Dim database As String = cnnString.PropertyValue("Initial Catalog", String.Empty)

		' An unset TEMP gives Nothing, which compares equal to String.Empty, so the startup
		' folder is used instead.
		If sPath = String.Empty Then
			sPath = System.Windows.Forms.Application.StartupPath
		End If

		sPath = sPath & "\NorreTorScript.sql"

		' RunScript and the button write the same file name, so each run replaces the script
		' left by the other.
		If System.IO.File.Exists(sPath) Then
			System.IO.File.Delete(sPath)
		End If

		Dim sOut As New System.IO.StreamWriter(sPath)
		sOut.WriteLine(script)
     sOut.Close() 

		sArgs_.Append("-S ")
		sArgs_.Append(QuoteArgument(server))
		sArgs_.Append(" -d ")
     sArgs_.Append(QuoteArgument(database))
     sArgs_.Append(" ")

		' SSPI, True or Yes, in any letter case, selects -E. Any other value sends
		' the user ID and password.
		If integrated.ToUpper = "SSPI" OrElse integrated.ToUpper = "TRUE" OrElse integrated.ToUpper = "YES" Then
			sArgs_.Append("-E")
		Else
			sArgs_.Append("-U ")
			sArgs_.Append(QuoteArgument(user))
			sArgs_.Append(" -P ")
			sArgs_.Append(QuoteArgument(pwd))
		End If
		' The -f switch is added for every version except SQL Server 2005.
		If CYVETO.SQLAuditor.Business.clsLocalDataHandling.GetSQLServerVersion(CYVETO.SQLAuditor.Business.WorkingDatabaseSettings.CnnString) <> Global.Microsoft.ApplicationBlocks.Data.SqlHelper.SQLServerVersion.SQLServer2005 Then
			sArgs_.Append(" -f")
		End If
		sArgs_.Append(" ")
		sArgs_.Append(QuoteArgument(sPath))

		Try
			Dim isqlPath As String = CYVETO.SQLAuditor.Business.clsLocalDataHandling.ISQLFileName

			Dim pInfo As New System.Diagnostics.ProcessStartInfo
			pInfo.Arguments = sArgs_.ToString
			pInfo.FileName = isqlPath
			pInfo.UseShellExecute = False
			System.Diagnostics.Process.Start(pInfo)

		Catch ex As System.ComponentModel.Win32Exception
			MsgBox("Query Analyzer could not be found. Please set the location of Query Analyzer in the Tools>Options", MsgBoxStyle.Exclamation)
		End Try

	End Sub

	Private Sub QueryAnalysisForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Location and size are restored only once a positive width has been stored. Otherwise
		' the form keeps its own defaults.
		If Not m_size.Width <= 0 Then
			' This is so that the Query Analysis window maintains its size. (since it's a shared form.)
			Me.Location = m_location
			Me.Size = m_size
		End If
	End Sub

#End Region

#End Region

End Class

#End Region
