''' <summary>
''' Where 004 and 008 read a status under another name, that name is kept as an alias of the
''' value Registration sets.
''' </summary>
Public Enum RegistrationStatus
    Unregistered
    Trialling
    Registered
    DeniedUserAgreement
    Free
    FreeWithLimitations
    IncorrectlyInstalled
    RegistrationDBIsCorrupted
    Trial = Trialling
    NotRegistered = Trialling
    TrialExpired = Unregistered
    RegistrationKeyExpired = Unregistered
End Enum

Public Enum enumRegisterType
    Days
    Uses
    AdHoc
End Enum

Public Enum LoginResult
    Success
    Failed
    ConnectionError
    Processing
    Succeed = Success
    Unauthorized = Failed
    ConnectionFailed = ConnectionError
End Enum

Public Enum UserRegisterAbility
    None
    ProductRegistered
    ProductTrialExtended
    RegisteredToManyTimesThisMonth
    NeedUpgrade
End Enum

Public Enum RegistrationMethodDetail
    Web
    WebExistingMember
End Enum
