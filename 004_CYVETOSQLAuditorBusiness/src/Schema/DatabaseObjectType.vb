Namespace Schema


    '''<summary>
    '''The type of database object to generate.
    '''</summary>
    Public Enum DatabaseObjectType
        ''' <summary>
        ''' View is 0, so an unset DatabaseObjectType field reads as View.
        ''' </summary>
        View
        Proc
        StoredProcedure = Proc
        Trigger
    End Enum

End Namespace
