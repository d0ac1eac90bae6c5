Namespace EvraNo
  ''' <summary>
  ''' A list of Projects objects that adds no members of its own.
  ''' </summary>
  Public Class Projects
    Inherits List(Of Projects)
  End Class
End Namespace
