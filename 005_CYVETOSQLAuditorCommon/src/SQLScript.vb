Imports System.Text

''' <summary>
''' Builds a rule's fix script: a header comment with the rule's title, description and warnings,
''' the statements, and a footer. With a transaction the body runs under SET XACT_ABORT ON in one
''' transaction that the footer commits. Lines end in CR LF.
''' </summary>
Public Class SQLScript

    Private m_script As New StringBuilder
    Private m_isBackupReminded As Boolean = True
    Private m_isInTransaction As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' isBackupReminded False leaves the "back up your database" line out of the header.
    ''' </summary>
    Public Sub New(ByVal isBackupReminded As Boolean)
        m_isBackupReminded = isBackupReminded
    End Sub

    Public ReadOnly Property Length() As Integer
        Get
            Return m_script.Length
        End Get
    End Property

    Public Sub Append(ByVal text As String)
        m_script.Append(text)
    End Sub

    Public Sub AppendLine(ByVal text As String)
        m_script.Append(text).Append(vbCrLf)
    End Sub

    Public Sub AppendNewLine()
        AppendNewLine(1)
    End Sub

    Public Sub AppendNewLine(ByVal count As Integer)
        For i As Integer = 1 To count
            m_script.Append(vbCrLf)
        Next
    End Sub

    ''' <summary>
    ''' isNewLineBefore True puts a blank line before the comment.
    ''' </summary>
    Public Sub AppendComment(ByVal text As String, Optional ByVal isNewLineBefore As Boolean = False)
        If isNewLineBefore Then AppendNewLine()
        AppendLine("-- " & text)
    End Sub

    Public Sub AppendPrintStatement(ByVal text As String, Optional ByVal indent As Integer = 0)
        AppendLine(New String(ControlChars.Tab, indent) & "PRINT '" & text.Replace("'", "''") & "'")
    End Sub

    Public Sub AppendHeader(ByVal title As String, ByVal description As String, _
            Optional ByVal warnings() As String = Nothing, Optional ByVal useTransaction As Boolean = True)
        AppendLine("/*")
        AppendLine("** " & title)
        If description <> String.Empty Then AppendLine("** " & description)
        If Not warnings Is Nothing Then
            For Each warning As String In warnings
                AppendLine(warning)
            Next
        End If
        If m_isBackupReminded Then AppendLine("** Back up your database before you run this script.")
        AppendLine("*/")
        AppendNewLine()
        m_isInTransaction = useTransaction
        If useTransaction Then
            AppendLine("SET XACT_ABORT ON")
            AppendLine("BEGIN TRANSACTION")
            AppendLine("GO")
            AppendNewLine()
        End If
    End Sub

    Public Sub AppendFooter()
        AppendNewLine()
        If m_isInTransaction Then
            AppendLine("IF @@TRANCOUNT > 0 COMMIT TRANSACTION")
            m_isInTransaction = False
        End If
        AppendLine("GO")
    End Sub

    ''' <summary>
    ''' Opens transaction number n of a script whose header started none; AppendTransactionFooter
    ''' with the same number commits it.
    ''' </summary>
    Public Sub AppendNewTransactionHeader(ByVal number As Integer)
        AppendComment("Transaction " & number.ToString)
        AppendLine("SET XACT_ABORT ON")
        AppendLine("BEGIN TRANSACTION")
    End Sub

    Public Sub AppendTransactionFooter(ByVal number As Integer)
        AppendLine("IF @@TRANCOUNT > 0 COMMIT TRANSACTION")
        AppendLine("GO")
        AppendNewLine()
    End Sub

    Public Sub Remove(ByVal startIndex As Integer, ByVal length As Integer)
        m_script.Remove(startIndex, length)
    End Sub

    Public Overrides Function ToString() As String
        Return m_script.ToString
    End Function

End Class
