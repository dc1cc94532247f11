Option Compare Text


Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace Schema
''' <summary>
''' Base for schema objects that load their data lazily from the schema source over OLE DB. A
''' derived class fills its fields in LoadSchema and sets mbolIsSchemaLoaded, after which property
''' reads stop reloading.
''' </summary>
Public Class SQLSchemaObjectBase

#Region "DECLARATIONS"
	Protected mstrSchemaSourceConnectionString As String
	Protected mstrSchemaSourceSQL As String
	Protected mbolIsSchemaLoaded As Boolean = False
	Protected mbolIsSchemaCurrent As Boolean = False
#End Region

#Region "PROPERTIES"
	Public Overridable Property IsSchemaCurrent() As Boolean
		Get
			' The first read loads the schema, and the load normally sets this flag, so a value
			' assigned before that first read can be overwritten.
			Call CheckSchemaLoaded()
			Return mbolIsSchemaCurrent
		End Get
		Set(ByVal Value As Boolean)
			mbolIsSchemaCurrent = Value
		End Set
	End Property
#End Region

#Region "METHODS"

	''' <summary>
	''' Returns True only when the schema was already loaded. When it triggers a load it returns
	''' False even if the load succeeded, so the result means "was loaded before this call".
	''' </summary>
	Protected Function CheckSchemaLoaded() As Boolean
		'Method to check that the schema is loaded from the server into the object
		If Me Is Nothing Then
			LoadSchema()
			Return False
		ElseIf mbolIsSchemaLoaded Then
			' It is - stop processing
			Return True
		Else
			LoadSchema()
			Return False
		End If
	End Function

	''' <summary>
	''' An override must set mbolIsSchemaLoaded to True. Otherwise every property read that calls
	''' CheckSchemaLoaded runs the load again.
	''' </summary>
	Protected Overridable Function LoadSchema() As Boolean
		' How to do this will depend on the actual object
		Return False
	End Function

	''' <summary>
	''' The reader is opened with CommandBehavior.CloseConnection, so closing the reader also closes
	''' the connection, and the caller owns both. On an OleDbException the error is shown in a
	''' message box and Nothing is returned instead of a reader.
	''' </summary>
	Protected Function GetSchemaDataReader(ByVal pstrSchemaSelectSQL As String) As OleDb.OleDbDataReader
		Dim objConnection As OleDb.OleDbConnection
		Dim objCommand As OleDb.OleDbCommand
		Dim objDataReader As OleDb.OleDbDataReader

		objConnection = New OleDb.OleDbConnection(mstrSchemaSourceConnectionString)
		objCommand = New OleDb.OleDbCommand(pstrSchemaSelectSQL, objConnection)

		Try
			objConnection.Open()
			objDataReader = objCommand.ExecuteReader(CommandBehavior.CloseConnection)
		Catch ex As System.Data.OleDb.OleDbException
			objConnection.Close()
			MessageBox.Show(ex.ToString, Application.ProductName & " " & New System.Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End Try
		Return objDataReader
	End Function

	''' <summary>
	''' The connection is closed in Finally whether Fill succeeds or throws. Errors are not caught
	''' here and reach the caller.
	''' </summary>
	Protected Function GetSchemaDataTable(ByVal pstrSchemaSelectSQL As String, ByVal pstrTableNameInDataTable As String) As DataTable
		Dim objConnection As OleDb.OleDbConnection
		Dim objDataAdapter As OleDb.OleDbDataAdapter
		Dim objDataTable As DataTable

		objConnection = New OleDb.OleDbConnection(mstrSchemaSourceConnectionString)
		objDataAdapter = New OleDb.OleDbDataAdapter(pstrSchemaSelectSQL, objConnection)
		objDataTable = New DataTable(pstrTableNameInDataTable)
		Try
			objConnection.Open()
			objDataAdapter.Fill(objDataTable)
		Finally
			objConnection.Close()
		End Try
		Return objDataTable
	End Function


	Protected Function RemoveCommentsFromScript(ByVal strScript As String) As String

		'	The incoming string should have a script which has been obtained from
		'	the database (not the file). Thus we can assume the \n and \r-\n significations
		'	for new lines are present.
		Dim strCleanSQLScript As String = String.Empty
		Dim charArray() As Char
		Dim intCounter As Integer
		Dim chrCurrentChar As Char
		Dim chrNextChar As Char
		Dim bolCommentScan As Boolean = False
		Dim bolLineCommentScan As Boolean = False


		intCounter = 0
		charArray = strScript.ToCharArray
		' Stops before the last character because each step reads the next one. An empty script
		' gives Length - 1 = -1, so the loop never runs and String.Empty is returned.
		Do Until intCounter >= charArray.Length - 1
			chrCurrentChar = charArray(intCounter)
			chrNextChar = charArray(intCounter + 1)

			If chrCurrentChar = "/" And _
						chrNextChar = "*" And _
						Not bolLineCommentScan _
			Then
				' Start of a block comment
				bolCommentScan = True
				' Skip the characters we've just looked at
				intCounter = intCounter + 2
			ElseIf chrCurrentChar = "*" And _
						chrNextChar = "/" And _
						bolCommentScan _
			Then
				' End of a block comment
				bolCommentScan = False
				' Skip the characters we've just looked at
				intCounter = intCounter + 2
			ElseIf chrCurrentChar = "-" And _
						chrNextChar = "-" And _
						Not bolCommentScan _
				Then
				' Start of a line comment
				bolLineCommentScan = True
				' Skip the characters we've just looked at
				intCounter = intCounter + 2
			ElseIf chrCurrentChar = vbCr And _
						chrNextChar = vbLf And _
						bolLineCommentScan _
				Then
				' End of a line comment - note that the "New Line" is relative to the Database,
				'	i.e. Chr(13) + Chr(10) rather than the Environment.New Line
				bolLineCommentScan = False
				' Skip the characters we've just looked at
				intCounter = intCounter + 2
			Else
				If Not bolCommentScan And Not bolLineCommentScan Then
					' We can include this character
					strCleanSQLScript = strCleanSQLScript & charArray(intCounter)
					intCounter = intCounter + 1
				Else
					' We are skipping this character
					intCounter = intCounter + 1
				End If
			End If
		Loop

		' The last character has no following character to pair with
		If intCounter = charArray.Length - 1 AndAlso Not bolCommentScan AndAlso Not bolLineCommentScan Then
			strCleanSQLScript = strCleanSQLScript & charArray(intCounter)
		End If

		Return strCleanSQLScript
	End Function

	''' <summary>
	''' Returns the name from the last match in the script, or String.Empty when nothing matches.
	''' </summary>
	Public Function GetNameFromSQLScript(ByVal strScript As String, ByVal objectType As DatabaseObjectType, ByVal strOwner As String) As String
		Dim strName As String
		Dim strRegex As String
		Dim strPattern As String
		Dim r As Regex
		Dim objMatches As MatchCollection

		' Strip out the comments from the script to simplify the regex capture - This is just a hack to make it
		'	resilient to hidden comments.
		Dim strSQLScript As String = RemoveCommentsFromScript(strScript)

		' Probably doing several hacks to make the regex more resilient to comments in parentheses
		strSQLScript = strSQLScript.Replace("(", Environment.NewLine)
		' Note also that a splitter has been added to handle "@" embedded on the same line as the CREATE PROC word. I assume that the line will 
		'	not have a comment (as we've removed them already)
		strSQLScript = strSQLScript.Replace("@", Environment.NewLine)

		strPattern = String.Empty
		strRegex = String.Empty

		' The type of object decides which keyword the pattern looks for
		If objectType = DatabaseObjectType.Proc Then
			strRegex = My.Resources.SQLAuditorBusinessResource.RegexStoredProcedureType
		ElseIf objectType = DatabaseObjectType.Trigger Then
			strRegex = My.Resources.SQLAuditorBusinessResource.RegexTriggerType
		ElseIf objectType = DatabaseObjectType.View Then
			strRegex = My.Resources.SQLAuditorBusinessResource.RegexViewType
		End If

		strPattern = String.Format(My.Resources.SQLAuditorBusinessResource.RegexGetNameFromSQLScript, strRegex)

		' Get the object name
		r = New Regex(strPattern)
		objMatches = r.Matches(strSQLScript)

		strName = String.Empty

		Dim Match As System.Text.RegularExpressions.Match
		Dim ReturnChars() As Char = {Chr(10), Chr(13)}

		For Each Match In objMatches
			' Within one match the first successful group of Name1 to Name6 wins. Across matches,
			' later matches overwrite earlier ones.
			If Match.Groups("Name1").Success Then
				strName = Match.Groups("Name1").Value
			ElseIf Match.Groups("Name2").Success Then
				strName = Match.Groups("Name2").Value
			ElseIf Match.Groups("Name3").Success Then
				strName = Match.Groups("Name3").Value
			ElseIf Match.Groups("Name4").Success Then
				strName = Match.Groups("Name4").Value
			ElseIf Match.Groups("Name5").Success Then
				strName = Match.Groups("Name5").Value
			ElseIf Match.Groups("Name6").Success Then
				strName = Match.Groups("Name6").Value
			End If
		Next

		' Only CR and LF are trimmed from the ends. Spaces and tabs are kept.
		strName = strName.Trim(ReturnChars)

		Return strName
	End Function


	Public Overridable Function Script(ByVal scriptType As SQLScriptType) As String
		' Must Override
		Return String.Empty
	End Function

	''' <summary>
	''' The next property read that calls CheckSchemaLoaded loads the schema again.
	''' </summary>
	Public Overridable Function ResetSchema() As Boolean
		' To re-load the schema from the database and at any time
		mbolIsSchemaLoaded = False
		mbolIsSchemaCurrent = False
		Return True
	End Function

	''' <summary>
	''' The procname group here may contain spaces and runs to the end of the line. For example,
	''' "CREATE PROC dbo.MyProc AS" captures owner "dbo" and procname "MyProc AS".
	''' </summary>
	Private Function ReplaceSPName(ByVal fullScript As String, ByVal newName As String) As String
		Dim Match As System.Text.RegularExpressions.Match
		Dim strNewScript As String
		Dim intFirstSegStart As Integer
		Dim strProcName As String
		Dim strStringDelimeter As String
		Dim strPattern As String
		Dim r As Regex
		Dim objMatches As MatchCollection
		Dim intEndOffset As Integer

		strProcName = "procname"
		strStringDelimeter = "bracket"

		strPattern = "\bCREATE\s+PROC(?:EDURE)?\s+(?:(?:\[|"")?(?<owner>[^""\]\r\n]+)(?:""|\])?\.)?(?:(?<bracket>\[|"")?(?<procname>[^""\]\r\n]+)(?:""|\])?)"

		' Get the name of the procedure
		r = New Regex(strPattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
		objMatches = r.Matches(fullScript)

		For Each Match In objMatches
			intEndOffset = 0
			If Match.Groups(strProcName).Success Then
				' we have a match of the SP Name - Find out if we should remove the AS as well

				If Not Match.Groups(strStringDelimeter).Success Then
					' Remove the trailing AS only if we have found the procname but didn't have a delimeter (bracket)
					If Match.Groups(strProcName).Value.ToLower.TrimEnd.EndsWith(" as") Then
						intEndOffset = 3
					End If
				End If

				' Copies the text between the end of the previous name and this name, then appends
				' the new name.
				strNewScript = strNewScript & fullScript.Substring(intFirstSegStart, Match.Groups(strProcName).Index - intFirstSegStart) & newName
				intFirstSegStart = Match.Groups(strProcName).Index + Match.Groups(strProcName).Length - intEndOffset
			End If
		Next


		' With no match intFirstSegStart is still 0, and the whole script is appended unchanged.
		If intFirstSegStart < fullScript.Length Then
			strNewScript = strNewScript & fullScript.Substring(intFirstSegStart)
		End If

		Return strNewScript
	End Function

	Public Function ReplaceObjectName(ByVal objectType As DatabaseObjectType, ByVal fullScript As String, ByVal oldName As String, ByVal newName As String) As String
		Return ReplaceObjectName(objectType, fullScript, oldName, newName, String.Empty)
	End Function

	''' <summary>
	''' Procedures use the PROC pattern, triggers the TRIGGER pattern, and every other type the VIEW
	''' pattern. Here procname stops at the first whitespace. The trigger pattern has no owner
	''' group, so newOwner never changes a trigger.
	''' </summary>
	Public Function ReplaceObjectName(ByVal objectType As DatabaseObjectType, ByVal fullScript As String, ByVal oldName As String, ByVal newName As String, ByVal newOwner As String) As String
		Dim Match As System.Text.RegularExpressions.Match
		Dim strNewScript As String
		Dim intFirstSegStart As Integer
		Dim strProcName As String
		Dim strOwnerName As String
		Dim strProcNameRegex As String
		Dim r As Regex
		Dim objMatches As MatchCollection


		strProcName = "procname"
		strOwnerName = "owner"

		'(the type of object
		'e.g. "PROCEDURE", "PROC", "TRIGGER", "VIEW")
		If objectType = DatabaseObjectType.Proc Then
			strProcNameRegex = "\bCREATE\s+PROC(?:EDURE)?\s+(?:(?:\[|"")?(?<owner>[^""\]\r\n]+?)(?:""|\])?\.)?(?:(?:\[|"")?(?<procname>[^""\]\s\r\n]+)(?:""|\])?)(?:\s+|\n+|\r+)?"
		ElseIf objectType = DatabaseObjectType.Trigger Then
			strProcNameRegex = "\bCREATE\s+TRIGGER\s+(?:(?:\[|"")?(?:""|\])?\.)?(?:(?:\[|"")?(?<procname>[^""\]\s\r\n]+)(?:""|\])?)(?:\s+|\n+|\r+)"
		Else
			strProcNameRegex = "\bCREATE\s+VIEW\s+(?:(?:\[|"")?(?<owner>[^""\]\r\n]+?)(?:""|\])?\.)?(?:(?:\[|"")?(?<procname>[^""\]\s\r\n]+)(?:""|\])?)(?:\s+|\n+|\r+)"
		End If

		' Get the name of the procedure
		r = New Regex(strProcNameRegex, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
		objMatches = r.Matches(fullScript)

		newName = newName.Trim

		strNewScript = String.Empty
		For Each Match In objMatches
			If Match.Groups(strProcName).Success Then
				strNewScript = strNewScript & fullScript.Substring(intFirstSegStart, Match.Groups(strProcName).Index - intFirstSegStart) & newName
				' A name with a space is captured only up to the space, so the old name's length
				' is skipped instead. For example, "[My Proc]" captures "My" (2 chars), skipping 7
				' replaces "My Proc" and gives "[NewName]".
				If oldName.IndexOf(" ") > 0 Then
					' The bracket would have been dropped
					intFirstSegStart = Match.Groups(strProcName).Index + oldName.Length
				Else
					intFirstSegStart = Match.Groups(strProcName).Index + Match.Groups(strProcName).Length
				End If
			End If
		Next

		If intFirstSegStart < fullScript.Length Then
			strNewScript = strNewScript & fullScript.Substring(intFirstSegStart)
		End If

		' We now have a completed script, but we only changed the Proc Name The following code changes the owner - though we have to do this
		'	on the code that has been changed as the Owner may not be the first token in the script
		If newOwner <> String.Empty Then
			fullScript = strNewScript
			Dim objMatches1 As MatchCollection
			Dim Match1 As System.Text.RegularExpressions.Match
			objMatches1 = r.Matches(fullScript)

			' Both the segment start and the output restart because this pass copies from the
			' renamed text.
			intFirstSegStart = 0
			strNewScript = String.Empty
			For Each Match1 In objMatches1
				If Match1.Groups(strOwnerName).Success Then
					strNewScript = strNewScript & fullScript.Substring(intFirstSegStart, Match1.Groups(strOwnerName).Index - intFirstSegStart) & newOwner
					intFirstSegStart = Match1.Groups(strOwnerName).Index + Match1.Groups(strOwnerName).Length
				End If
			Next

			If intFirstSegStart < fullScript.Length Then
				strNewScript = strNewScript & fullScript.Substring(intFirstSegStart)
			End If
		End If
		Return strNewScript
	End Function

	''' <summary>
	''' Passing str.Length as the length is enough to reach the end from any start, since VB Mid
	''' stops at the end of the string.
	''' </summary>
	Protected Function Mid(ByVal str As String, ByVal start As Integer) As String
		' This Mid can handle start positions < 1, and will replicate the VB6 default
		Return Mid(str, start, str.Length)
	End Function

	Protected Function Mid(ByVal str As String, ByVal start As Integer, ByVal len As Integer) As String
		' This Mid can handle start positions < 1
		' Lengths less than 1 will return string.Empty
		If start < 1 Then
			start = 1
		End If
		If len < 1 Then
			Return String.Empty
		End If
		Return Microsoft.VisualBasic.Mid(str, start, len)
	End Function

	''' <summary>
	''' Microsoft.VisualBasic.Left throws for a negative length, hence the guard.
	''' </summary>
	Protected Function Left(ByVal str As String, ByVal len As Integer) As String
		' This Left can handle negative lengths
		' Lengths less than 1 will return string.Empty
		' Lengths greater than the length of the string will return the whole string
		If len < 1 Then
			Return String.Empty
		ElseIf str.Length < len Then
			Return str
		Else
			Return Microsoft.VisualBasic.Left(str, len)
		End If
	End Function

	''' <summary>
	''' Repeats until no double space remains, because one Replace pass only halves a run. Five
	''' spaces go 5 → 3 → 2 → 1. Tabs are not touched.
	''' </summary>
	Protected Function RemoveDuplicateWhiteSpace(ByVal str As String) As String
		While str.IndexOf("  ") >= 0
			str = str.Replace("  ", " ")
		End While

		Return str
	End Function

	''' <summary>
	''' Each Environment.NewLine (CR LF) becomes one space, so a blank line leaves two spaces. A
	''' lone LF is kept.
	''' </summary>
	Protected Function ReplaceReturnLineWithWhiteSpace(ByVal str As String) As String
		While str.IndexOf(Environment.NewLine) >= 0
			str = str.Replace(Environment.NewLine, " ")
		End While

		Return str
	End Function
#End Region

End Class
End Namespace
