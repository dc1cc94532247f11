Option Compare Text

Namespace My

    Partial Friend Class MyApplication

    End Class

End Namespace
