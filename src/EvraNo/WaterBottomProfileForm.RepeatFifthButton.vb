' Adds a Friend button field to the partial form class.
Namespace EvraNo
    Partial Class WaterBottomProfileForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' WithEvents lets this class's methods handle its events through Handles clauses.
        ''' </summary>
        Friend WithEvents FifthButton As System.Windows.Forms.Button
    End Class
End Namespace
