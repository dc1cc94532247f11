Imports System.IO
Imports System.Management
Imports System.Text

Friend Class LockHelper

    Public Shared Function GetUnlockKey(ByVal lockKey As String, ByVal productName As String) As String

        ' Remove any extension to the name (ie -Ccc etc)
        If InStr(lockKey, "-") > 0 Then
            lockKey = lockKey.Substring(0, lockKey.IndexOf("-"))
        End If

        ' Remove any extra characters on the end of the trial key
        If lockKey.Length > productName.Length Then
            lockKey = lockKey.Substring(0, productName.Length)
        End If

        Dim iResult As Double = 0
        iResult = 12345

        ' Loop through the lockkey XOR'ing each character against the matching letter in the product name
        For i As Integer = 1 To lockKey.Length
            ' Even positions are appended as digits - odd positions are added
            If i Mod 2 = 0 Then
                iResult = Val(Str(iResult) & Str(Asc(Mid(lockKey, i, 1)) Xor Asc(Mid(productName, i, 1))))
            Else
                iResult += (Asc(Mid(lockKey, i, 1)) Xor Asc(Mid(productName, i, 1)))
            End If
        Next

        ' Pick out the last 8 digits
        Dim firstChar As Integer

        If iResult.ToString.Length - 8 < 0 Then
            firstChar = 0
        Else
            firstChar = iResult.ToString.Length - 8
        End If

        Dim numChars As Integer

        If iResult.ToString.Length < 8 Then
            numChars = iResult.ToString.Length
        Else
            numChars = 8
        End If
        Dim code As String = iResult.ToString.Substring(firstChar, numChars)

        Return code

    End Function

    Public Shared Function GetTemporaryKey(ByVal lockKey As String, ByVal productName As String) As String

        Dim key As String = GetUnlockKey(lockKey, productName)

        Dim sb As New StringBuilder("T", key.Length + 1)

        For i As Integer = key.Length - 1 To 0 Step -1
            sb.Append(key.Chars(i))
        Next

        Return sb.ToString

    End Function

    Public Shared Function GetLockKey() As String

        Dim systemDirectory As String = Environment.SystemDirectory
        ' Mono leaves SystemDirectory empty; the runtime's own folder then dates the installation.
        If systemDirectory = String.Empty Then systemDirectory = System.Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory()
        Dim installationDate As DateTime = System.IO.Directory.GetCreationTime(systemDirectory)

        Return GetLockKey(GetVolumeSerialNumber("11A22B33"), installationDate)

    End Function

    Public Shared Function GetLockKey(ByVal volumnSerialNumber As Int32, ByVal systemDate As DateTime) As String

        ' Pick up the volumn serial and use the last 4 numbers
        Dim sVolParsed As String = volumnSerialNumber.ToString

        If sVolParsed.Length > 4 Then
            sVolParsed = sVolParsed.Substring(sVolParsed.Length - 4)
        End If

        ' Pick up the system date and use the day and month (ddmm) together
        Dim sSystemDate As String

        Try
            sSystemDate = systemDate.ToString("ddMM")
        Catch
            sSystemDate = "0101"
        End Try

        Return String.Format("{0}{1}", sVolParsed, sSystemDate)

    End Function

    Public Shared Function GetVolumeSerialNumber(ByVal defaultVolSerialNo As String) As Int32

        'Caters for the occasional case where the Windows directory may be on a drive other than C.
        '(Trial product not registering on client machine due to this).
        Dim sVolLetter As String = Environment.SystemDirectory
        sVolLetter = sVolLetter.Substring(0, sVolLetter.IndexOf(":") + 1)

        If sVolLetter.Length <> 2 Then
            sVolLetter = "C:"
        End If

        Dim VolSerialNumber As String = defaultVolSerialNo
        Try
            Dim disk As New ManagementObject("Win32_LogicalDisk=" & Chr(34) & sVolLetter & Chr(34))
            VolSerialNumber = disk.Properties("Volumeserialnumber").Value.ToString()
        Catch ex As Exception
            Return 0
        End Try

        ' HexSerial is a string, so we need to convert it to Val long for further calculation
        Return Hex2Dec(VolSerialNumber)

    End Function

    ' This function takes a string containing hexadecimal values and converts them to a decimal value.
    Public Shared Function Hex2Dec(ByVal hexString As String) As Integer

        Dim digit As Integer

        Dim hexValue As Long

        For i As Integer = 1 To hexString.Length
            If IsNumeric(hexString.Chars(hexString.Length - i)) = True Then
                digit = Val(hexString.Chars(hexString.Length - i))
            Else
                digit = Asc(hexString.Chars(hexString.Length - i)) - 55
            End If

            hexValue = hexValue + CLng((16 ^ (i - 1)) * digit)
        Next i

        Return IIf(hexValue > Integer.MaxValue, hexValue Mod Integer.MaxValue + Integer.MinValue - 1, hexValue)

    End Function

End Class
