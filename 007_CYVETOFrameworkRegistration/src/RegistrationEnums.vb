''' <summary>
''' A status that callers read under another name is an alias of the value Registration sets.
''' </summary>
Public Enum RegistrationStatus
    Unregistered
    Trialling
    Registered
    DeniedUserAgreement
    Free
    FreeWithLimitations
    IncorrectlyInstalled
    Trial = Trialling
    NotRegistered = Trialling
    TrialExpired = Unregistered
    RegistrationKeyExpired = Unregistered
    ' The status of a user who declines the agreement (Quit): the start stops for it.
    RegistrationDBIsCorrupted = DeniedUserAgreement
End Enum

Public Enum enumRegisterType
    Days
    Uses
    ' The callers pass AdHoc with a number of trial uses, so it is a Uses trial: each run uses one.
    AdHoc = Uses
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
