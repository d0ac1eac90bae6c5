Namespace Resources
    Partial Friend NotInheritable Class CharTable
        ''' <summary>
        ''' ReadOnly fixes only the array reference; its elements stay writable.
        ''' </summary>
        Private Shared ReadOnly _delimiters() As Char
        ''' <summary>
        ''' Same rule applies to this string array.
        ''' </summary>
        Private Shared ReadOnly _separators() As String

    End Class

End Namespace
