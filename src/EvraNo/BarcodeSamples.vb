' A list type whose items are themselves BarcodeSamples lists; it adds no members.
Namespace EvraNo
Public Class BarcodeSamples
    Inherits List(Of BarcodeSamples)

End Class
End Namespace
