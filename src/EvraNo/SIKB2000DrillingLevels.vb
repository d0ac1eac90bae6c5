Namespace EvraNo
''' <summary>
''' A list of SIKB2000DrillingLevels objects that adds no members of its own.
''' </summary>
Public Class SIKB2000DrillingLevels
  Inherits List(Of SIKB2000DrillingLevels)
End Class
End Namespace
