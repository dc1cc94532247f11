Imports NUnit.Framework
Imports System.Text

Namespace UnitTests

    <TestFixture()> _
    Public Class LockHelperTests
        ''' <summary>
        ''' The fixed date and serial number make the key deterministic, so the test compares
        ''' against a literal rather than against the state of the machine running it.
        ''' </summary>
        <Test()> _
        Public Sub GetLockKeyTest()

            Dim date1 As DateTime = New DateTime(2004, 7, 22, 20, 43, 27)
            Dim VSN As Integer = -1196066636

            Dim expected As String = "66362207"

            Dim actual As String = LockHelper.GetLockKey(VSN, date1)

            Console.WriteLine("Expected: {0}", expected)
            Console.WriteLine("Actual:   {0}", actual)

            ' NUnit's AreEqual takes the expected value first, so a failure message labels the two
            ' strings correctly.
            Assert.AreEqual(expected, actual)

        End Sub

        ''' <summary>
        ''' This test has no assertion; it only prints the value and fails only if the call throws.
        ''' </summary>
        <Test()> _
        Public Sub ShowVolumnSerial()

            Dim VSN As Integer = LockHelper.GetVolumeSerialNumber("")
            Console.WriteLine("Volumn Serial: {0}", VSN)

        End Sub

        ''' <summary>
        ''' GetLockKey is called with no arguments, so the output depends on the running machine;
        ''' the Ignore attribute keeps this out of normal runs.
        ''' </summary>
        <Test(), Ignore("Prints an unlock key for this machine; the licence check gets no key")> _
        Public Sub ShowUnlockKey()

            Dim productName As String = "CYVETO Code Auditor"

            Dim lockKey As String = LockHelper.GetLockKey()

            Dim unlockKey As String = LockHelper.GetUnlockKey(lockKey, productName)

            Console.WriteLine("Product Name: {0}", productName)
            Console.WriteLine("Lock Key:     {0}", lockKey)
            Console.WriteLine("Unlock Key:   {0}", unlockKey)

        End Sub

        <Test()> _
        Public Sub TempKeyTests()

            Dim tempKey As String = "T12345"

            ' Method1: reverse
            Dim reverse As New StringBuilder(tempKey.Length - 1)
            ' The loop stops at index 1, so the leading character is dropped: "T12345" yields
            ' "54321", which matches the Length - 1 capacity.
            For i As Integer = tempKey.Length - 1 To 1 Step -1
                reverse.Append(tempKey.Chars(i))
            Next
            Dim summary As String = reverse.ToString

            Console.WriteLine("Temp key: {0}", summary)

        End Sub

    End Class

End Namespace
