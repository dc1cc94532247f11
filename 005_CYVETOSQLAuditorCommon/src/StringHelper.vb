' Helpers for finding a string in an array and for wrapping tooltip text. Indexof returns the
' position of the first matching element, ignoring case unless told otherwise. The tooltip
' formatter wraps text either at a fixed character count with a hyphen or by whole words, and it
' can cap the total length with "...". The shorter overloads pass no newline replacement and a cap
' of 0, which means no cap.
Option Compare Text

Imports System.Text

Public Class StringHelper

    Public Shared Function Indexof(ByVal strArray As Array, _
            ByVal findString As String) As Integer
        Return Indexof(strArray, findString, False)
    End Function

    Public Shared Function Indexof(ByVal strArray As Array, _
            ByVal findString As String, _
            ByVal caseSensitive As Boolean) As Integer
        Dim i As Integer
        ' Linear scan that returns the first match, or -1 when nothing matches or the array is
        ' empty. Each element goes through ToString, so a Nothing element raises
        ' NullReferenceException.
        For i = 0 To strArray.Length - 1
            If caseSensitive Then
                If String.CompareOrdinal(strArray.GetValue(i).ToString(), findString) = 0 Then
                    Return i
                End If
            Else
                ' Option Compare Text already makes this = ignore case, so lowering both sides
                ' gives the same outcome.
                If strArray.GetValue(i).ToString().ToLower() = findString.ToLower() Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function

    Public Shared Function FormattingStringForToolTipText(ByVal text As String, _
            ByVal lengthPerLine As Integer, _
            ByVal isBreakWordForNewLine As Boolean) As String
        Return FormattingStringForToolTipText(text, lengthPerLine, isBreakWordForNewLine, False, 0)
    End Function

    Public Shared Function FormattingStringForToolTipText(ByVal text As String, _
            ByVal lengthPerLine As Integer, _
            ByVal isBreakWordForNewLine As Boolean, _
            ByVal isReplaceExistReturnToWhiteSpace As Boolean) As String
        Return FormattingStringForToolTipText(text, lengthPerLine, isBreakWordForNewLine, isReplaceExistReturnToWhiteSpace, 0)
    End Function

    Public Shared Function FormattingStringForToolTipText(ByVal text As String, _
            ByVal lengthPerLine As Integer, _
            ByVal isBreakWordForNewLine As Boolean, _
            ByVal isReplaceExistReturnToWhiteSpace As Boolean, _
            ByVal maxCharacterNumber As Integer) As String
        If isReplaceExistReturnToWhiteSpace Then
            ' Runs before either wrapping mode and replaces only whole Environment.NewLine
            ' sequences, so a lone line feed stays in the text.
            text = text.Replace(Environment.NewLine, " ")
        End If
        Dim stringBuilder As StringBuilder
        Dim currentLineLength As Integer = 0
        Dim totalCharacterNumberWithoutNewline As Integer = 0
        Dim exceedMaxCharacterSuffix As String = "..."
        stringBuilder = New StringBuilder()

        Dim i As Integer
        ' Character mode. For example, lengthPerLine 3 and "abcdef" give "abcd-", a newline, then
        ' "ef". The break comes only once the count passes lengthPerLine, so each line holds
        ' lengthPerLine + 1 characters.
        If isBreakWordForNewLine Then
            For i = 0 To text.Length - 1
                stringBuilder.Append(text.Chars(i))
                currentLineLength += 1
                totalCharacterNumberWithoutNewline += 1
                If maxCharacterNumber > 0 Then
                    ' The character is appended before this check, so with a cap of 5, "abcdefg"
                    ' becomes "abcdef...".
                    If totalCharacterNumberWithoutNewline > maxCharacterNumber Then
                        stringBuilder.Append(exceedMaxCharacterSuffix)
                        Exit For
                    End If
                End If
                If currentLineLength > lengthPerLine Then
                    ' When the boundary character is not a letter, no break is made and the line
                    ' keeps growing until a later letter triggers one.
                    If Char.IsLetter(text.Chars(i)) Then
                        stringBuilder.Append("-")
                        stringBuilder.AppendLine()
                        currentLineLength = 0
                    End If
                End If
            Next i
        Else
            ' Word mode splits on single spaces only, so two spaces in a row produce an empty word
            ' that adds an extra space. Every word is written with a trailing space, so the result
            ' ends in a space.
            Dim textWords() As String = text.Split(New Char() {" "c})
            Dim textWord As String
            For Each textWord In textWords
                If maxCharacterNumber > 0 Then
                    ' The cap is checked before appending, so a word that would pass the cap is
                    ' dropped whole. The running total includes each word's trailing space.
                    If (totalCharacterNumberWithoutNewline + textWord.Length) > maxCharacterNumber Then
                        stringBuilder.Append(exceedMaxCharacterSuffix)
                        Exit For
                    End If
                End If
                ' With lengthPerLine 10, "hello big world" gives "hello big " and then "world " on
                ' a new line, because the counted length 10 plus 5 exceeds 10. A first word longer
                ' than lengthPerLine produces a leading blank line, and it is never split.
                If (currentLineLength + textWord.Length) > lengthPerLine Then
                    stringBuilder.AppendLine()
                    currentLineLength = 0
                End If
                stringBuilder.Append(textWord + " ")
                currentLineLength += (textWord.Length + 1)
                totalCharacterNumberWithoutNewline += (textWord.Length + 1)
            Next
        End If
        Return stringBuilder.ToString()
    End Function

End Class
