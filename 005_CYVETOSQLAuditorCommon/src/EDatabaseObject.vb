''' <summary>
''' Kinds of database object. StoredProcedure is an alias with the same value (3) as StroeProcedure.
''' </summary>
Public Enum EDatabaseObject
  Table
  View
  Trigger
  StroeProcedure
  Index
  StoredProcedure = StroeProcedure
End Enum
