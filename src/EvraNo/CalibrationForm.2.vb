Namespace EvraNo
Partial Public Class CalibrationForm
    Inherits System.Windows.Forms.Form

End Class
End Namespace
