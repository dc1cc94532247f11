Namespace Schema


    '''<summary>
    '''Which relations to include.
    '''</summary>
    Public Enum SQLSchemaRelationType

        ''' <summary>
        ''' AllRelations is 0, so it is the default of an unset field of this type.
        ''' </summary>
        AllRelations
        ParentRelations
        ChildRelations

    End Enum
End Namespace
