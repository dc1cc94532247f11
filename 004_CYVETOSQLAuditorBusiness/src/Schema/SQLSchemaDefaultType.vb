Namespace Schema

    '''<summary>
    '''The scope of a default value.
    '''</summary>
    Public Enum SQLSchemaDefaultType

        ''' <summary>
        ''' None is 0, so an unset field of this type reads as None.
        ''' </summary>
        None
        Column
        Database

    End Enum

End Namespace
