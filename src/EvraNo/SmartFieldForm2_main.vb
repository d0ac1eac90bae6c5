Namespace EvraNo
Partial Public Class SmartFieldForm2
    Inherits System.Windows.Forms.Form

End Class
End Namespace
