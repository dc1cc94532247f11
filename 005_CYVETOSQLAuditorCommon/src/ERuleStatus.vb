''' <summary>
''' Rule status. Disagree, Agree and NotSelected are aliases for 0, 1 and 3.
''' </summary>
Public Enum ERuleStatus
    RedCross = 0
    GreenTick = 1
    Skipped = 2
    Disabled = 3
    Disagree = RedCross
    Agree = GreenTick
    NotSelected = Disabled
End Enum
