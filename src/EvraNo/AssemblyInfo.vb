Namespace EvraNo
    Public Class AssemblyInfo
    End Class
End Namespace
