''' <summary>
''' Holds program-wide constants and two shared mutable globals, the registration process choice and
''' the newest registrable version; the auto-registration message page reads the version when
''' explaining an upgrade refusal.
''' </summary>
Friend Module [Global]

    Public Const gstrWebsiteIPAddress As String = "203.0.113.10"
    Public Const gstrWebsitePrivacyPage As String = "http://www.vendor.example/company/privacy.aspx"
    Public Const gstrWebsiteProductURL As String = "http://www.vendor.example/Products/ProdCategory.aspx?CategoryID="
    Public Const gdblGSTPercent As Double = 0.1 '10%
    Public gRegisterProcess As RegisterProcessEnum
    Public gdblNewestVersion As Double = 0.0

    Public Enum RegisterProcessEnum As Integer
        AlreadyRegistered = 0
        RegisterNow = 1
        RegisterBy = 2
    End Enum

End Module
