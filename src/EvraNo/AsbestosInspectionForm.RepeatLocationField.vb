' Declares a text box field as part of the partial form class.
Namespace EvraNo

Partial Public Class AsbestosInspectionForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods handle this box's events through Handles clauses.
    ''' </summary>
    Friend WithEvents _locationTextBox As System.Windows.Forms.TextBox

End Class
End Namespace
