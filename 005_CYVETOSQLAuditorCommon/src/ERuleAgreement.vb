''' <summary>
''' Opinions on a rule. NoVote equals Unknown (-1) and TooHardToImplement equals TooHardToImplent
''' (2).
''' </summary>
Public Enum ERuleAgreement
  InvalidOpinion = -99
  Unknown = -1
  Agree = 0
  Disagree = 1
  TooHardToImplent = 2
  Ignore = 3
  DontUnderstand = 9
  NotCurrentlyImplemented = 4
  NoVote = Unknown
  TooHardToImplement = TooHardToImplent
End Enum
