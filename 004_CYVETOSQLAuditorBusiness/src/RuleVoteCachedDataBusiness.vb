Imports System.Data.OleDb

''' <summary>
''' Purpose:	Each contact's last vote on each rule, kept in the local table RuleVoteCachedData.
''' </summary>
Public NotInheritable Class RuleVoteCachedDataBusiness

	''' <summary>
	''' NoVote when the contact has not voted on the rule.
	''' </summary>
	Public Shared Function GetLastVote(ByVal ruleIntID As Integer, ByVal contactID As Integer) As ERuleAgreement
		' The connection is opened inside Try, so Finally closes it even when the query throws.
		Dim cnn As New OleDbConnection(gstrCnnStrAccessAuditorData)
		' OleDb binds each ? placeholder by position, not by name, so the parameters below must be
		' added in placeholder order; the names are only labels.
		Dim cmd As New OleDbCommand("SELECT RuleOpinionID FROM RuleVoteCachedData WHERE RuleIntID = ? AND CYVETOContactID = ?", cnn)
		cmd.Parameters.AddWithValue("RuleIntID", ruleIntID)
		cmd.Parameters.AddWithValue("CYVETOContactID", contactID)
		Try
			cnn.Open()
			Dim opinion As Object = cmd.ExecuteScalar()
			' ExecuteScalar gives Nothing when no row matches and DBNull when the row holds a null
			' opinion, and both read as NoVote. When several rows match, the first row's value is
			' used.
			If opinion Is Nothing OrElse IsDBNull(opinion) Then Return ERuleAgreement.NoVote
			' The stored integer is cast to the enum without a range check, so a number with no
			' matching member comes back as that number.
			Return CType(CInt(opinion), ERuleAgreement)
		Finally
			cnn.Close()
		End Try
	End Function

	Public Shared Sub InsertVote(ByVal ruleIntID As Integer, ByVal contactID As Integer, ByVal ruleAgreement As ERuleAgreement, ByVal comments As String)
		' No existing row is looked for here, so the caller must choose between this and
		' UpdateVote.
		ExecuteNonQuery("INSERT INTO RuleVoteCachedData (RuleOpinionID, RuleIntID, CYVETOContactID) VALUES (?, ?, ?)", _
			VoteParameters(ruleIntID, contactID, ruleAgreement))
	End Sub

	Public Shared Sub UpdateVote(ByVal ruleIntID As Integer, ByVal contactID As Integer, ByVal ruleAgreement As ERuleAgreement, ByVal comments As String)
		' When the contact has no row for the rule, no row is changed and no error is raised.
		ExecuteNonQuery("UPDATE RuleVoteCachedData SET RuleOpinionID = ? WHERE RuleIntID = ? AND CYVETOContactID = ?", _
			VoteParameters(ruleIntID, contactID, ruleAgreement))
	End Sub

	''' <summary>
	''' The order RuleOpinionID, RuleIntID, CYVETOContactID matches the INSERT column list and the
	''' UPDATE's SET-then-WHERE placeholders alike, so reordering breaks both statements.
	''' </summary>
	Private Shared Function VoteParameters(ByVal ruleIntID As Integer, ByVal contactID As Integer, ByVal ruleAgreement As ERuleAgreement) As OleDbParameter()
		Return New OleDbParameter() {New OleDbParameter("RuleOpinionID", CInt(ruleAgreement)), _
			New OleDbParameter("RuleIntID", ruleIntID), New OleDbParameter("CYVETOContactID", contactID)}
	End Function

End Class
