Imports System.Text.RegularExpressions

Module Validation

    'checks for an internet email address
    Public Function ValidEmail(ByVal Email As String) As Boolean
        Return Regex.IsMatch(Email, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,}|[0-9]{1,3})(\]?)$")
    End Function

    'checks for a MM/YY format date
    Public Function ValidMMYYDate(ByVal DateText As String) As Boolean

        ' The month must be 12 or less, and the last two characters must not be below the
        ' current year's last two digits.
        If Regex.IsMatch(DateText, "[0-9]{2}/[0-9]{2}") Then

            'last 2 chr must not be less than the current year
            If Right(DateText, 2) >= Right(DateAndTime.Year(Now).ToString, 2) Then

                'first 2 chr must not be greater than 12
                If Convert.ToDouble(Left(DateText, 2)) <= 12 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Hyphens and spaces are removed first. The rest must convert to Int64 and be 13–20
    ''' characters long. No checksum is applied.
    ''' </summary>
    Public Function ValidCCCardNumber(ByVal CardNumber As String) As Boolean

        'remove hyphens, spaces
        Dim NewCardNumber As String = Replace(CardNumber, "-", "")
        NewCardNumber = Replace(NewCardNumber, " ", "")

        Try
            'should convert easily to a number
            Dim Test As Int64 = Convert.ToInt64(NewCardNumber)

            'length should be 13-20 chr
            If (NewCardNumber.Length < 13) Or (NewCardNumber.Length > 20) Then Return False
        Catch
            'error in conversion
            Return False
        End Try

        'still hasnt failed,  so return true
        Return True

    End Function

    ''' <summary>
    ''' Fewer than 4 characters fails and sets the error on the box.
    ''' </summary>
    Public Function ValidPassword(ByVal TextBoxObject As TextBox, ByVal ErrorProviderObject As ErrorProvider) As Boolean

        'check for minimum password length of 4
        If TextBoxObject.Text.Length < 4 Then
            ErrorProviderObject.SetError(TextBoxObject, "Password must be at least 4 characters.")
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns True when the box is empty or only whitespace, and False when it is filled,
    ''' clearing any error.
    ''' </summary>
    Public Function CheckFilled(ByVal TextBoxObject As TextBox, ByVal ErrorProviderObject As ErrorProvider) As Boolean

        'simple check for empty textbox
        If TextBoxObject.Text.Trim = "" Then
            ErrorProviderObject.SetError(TextBoxObject, "Please enter a value in this field.")
            Return True
        End If

        ErrorProviderObject.SetError(TextBoxObject, "")
        Return False


    End Function


End Module
