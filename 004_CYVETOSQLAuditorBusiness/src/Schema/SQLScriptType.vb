Namespace Schema


    '''<summary>
    '''The type of SQL Script to generate.
    '''</summary>
    Public Enum SQLScriptType

        ''' <summary>
        ''' Implicit values 0, 1 and 2 in declared order. Reordering changes the numbers.
        ''' </summary>
        Create
        Alter
        Drop

    End Enum
End Namespace
