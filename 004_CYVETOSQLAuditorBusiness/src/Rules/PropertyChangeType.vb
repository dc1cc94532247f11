Namespace Rules

    '''<summary>Types of property changes.</summary>
    Public Enum PropertyChangeType

        ''' <summary>
        ''' Unknown is 0, so an unset value of this type reads as Unknown.
        ''' </summary>
        Unknown
        SetTrue
        SetFalse
        NoChange

    End Enum
End Namespace
