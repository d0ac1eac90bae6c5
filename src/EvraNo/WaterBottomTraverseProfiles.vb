Namespace EvraNo
''' <summary>
''' A list of WaterBottomTraverseProfiles objects that adds no members of its own.
''' </summary>
Public Class WaterBottomTraverseProfiles
  Inherits List(Of WaterBottomTraverseProfiles)
End Class
End Namespace
