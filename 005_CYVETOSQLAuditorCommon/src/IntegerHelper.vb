' Converts strings or objects to Integer, giving a fallback instead of throwing. The fallback is 0
' unless a default is passed. The object overloads turn Nothing and DBNull.Value into the fallback
' and otherwise parse the object's ToString text.
Option Compare Text

' Summary:
'     Provides the utility functions for the Integer class.
Public Class IntegerHelper

    ' Summary:
    '     Parse the current string to integer.
    Public Shared Function Parse(ByVal str As String, ByVal default_value As Integer) As Integer
        Try
            ' Nothing, empty, non-numeric or out-of-range text, such as "3000000000", throws and
            ' is caught here to give default_value.
            Return Integer.Parse(str)
        Catch
            Return default_value
        End Try
    End Function

    Public Shared Function Parse(ByVal str As String) As Integer
        Return Parse(str, 0)
    End Function

    Public Shared Function Parse(ByVal value As Object) As Integer
        If value Is DBNull.Value OrElse value Is Nothing Then Return 0
        Return Parse(value.ToString(), 0)
    End Function

    Public Shared Function Parse(ByVal value As Object, ByVal default_value As Integer) As Integer
        Try
            If value Is DBNull.Value OrElse value Is Nothing Then Return default_value
            Return Parse(value.ToString(), default_value)
        Catch
            Return default_value
        End Try
    End Function
End Class
