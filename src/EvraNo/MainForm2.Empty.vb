Namespace EvraNo
    Partial Public Class MainForm2
        Inherits System.Windows.Forms.Form

    End Class
End Namespace
