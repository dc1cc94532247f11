Namespace Schema


    '''<summary>
    '''Type of checking on a relation.
    '''</summary>
    Public Enum SQLSchemaRelationCheckType

        ''' <summary>
        ''' Implicit values start at 0, so UseLogic is the default of an unset field.
        ''' </summary>
        UseLogic
        CheckDataIntegrityOnCreate
        IgnoreDataIntegrityOnCreate

    End Enum
End Namespace
