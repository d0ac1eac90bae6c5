' Declares part of a sample entry form's text boxes, combo boxes, labels and buttons as fields of
' a partial form class, so the class's other parts can fill, read and handle these controls.
Namespace EvraNo
Partial Class SampleEntryForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because each field is WithEvents, a method in this class with a Handles clause naming the
    ''' field follows whatever control is assigned to it, and reassigning the field moves those
    ''' handlers to the new control.
    ''' </summary>
    Friend WithEvents txtRedox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtViewDepth As System.Windows.Forms.TextBox
    Friend WithEvents CmdBarcodes As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboHardness As System.Windows.Forms.ComboBox
    Friend WithEvents lblDepth As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents cboMatrix As System.Windows.Forms.ComboBox
    Friend WithEvents cboIndividualSampleId As System.Windows.Forms.ComboBox
    Friend WithEvents cboWindDirection As System.Windows.Forms.ComboBox
    Friend WithEvents cboWindStrength As System.Windows.Forms.ComboBox
    Friend WithEvents cboView As System.Windows.Forms.ComboBox
    Friend WithEvents txtPhDec As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtECDec As System.Windows.Forms.TextBox
    Friend WithEvents txtEC As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtTDec As System.Windows.Forms.TextBox
    Friend WithEvents txtT As System.Windows.Forms.TextBox
    Friend WithEvents CmdDepthPlusMin As System.Windows.Forms.Button
    Friend WithEvents CmdECUnit As System.Windows.Forms.Button
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, not only the
    ''' form itself.
    ''' </summary>
    Friend WithEvents txtMatrix As System.Windows.Forms.TextBox
End Class
End Namespace
