' Stand-in for the program's hidden-string decoders of this namespace. The program hides its own
' texts behind numbers; this stand-in decodes nothing and holds no table: it returns the number
' as text, so each call yields a placeholder.
Namespace Resources

    Partial Friend NotInheritable Class CharTable
        Public Shared Function Decrypt(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class

    Friend NotInheritable Class StringDecoder
        Public Shared Function GetString(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class

    Friend NotInheritable Class StringDecoder2
        Public Shared Function Decode(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class

    Friend NotInheritable Class StringDecoder3
        Public Shared Function GetString(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class

End Namespace
