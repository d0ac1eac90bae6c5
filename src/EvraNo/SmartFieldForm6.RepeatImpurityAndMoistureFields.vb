' Declares, in one part of the partial form class, the text boxes, combo boxes, labels and menu
' items that the form holds as fields. Each field stays Nothing until some code assigns it an
' instance.
Namespace EvraNo
Partial Class SmartFieldForm6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets any method in the class subscribe to these controls through a Handles
    ''' clause. Assigning a new control to a field moves those handlers from the old control to the
    ''' new one.
    ''' </summary>
    Friend WithEvents impurity4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents impurity3TextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' MenuItem belongs to the older menu API, so these items live in a MainMenu or ContextMenu,
    ''' not a MenuStrip.
    ''' </summary>
    Friend WithEvents menuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents deleteThisDrillingMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents viewSampleNamePlanMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents moistureContentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents captionLabel2 As System.Windows.Forms.Label
    Friend WithEvents captionLabel8 As System.Windows.Forms.Label
    Friend WithEvents linkDrillingResultsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents intermediateWeighingNotApplicableLabel As System.Windows.Forms.Label
    Friend WithEvents impurityPercent5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents captionLabel13 As System.Windows.Forms.Label
    Friend WithEvents impurity5TextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Impurity slots five to seven each pair a ComboBox with text boxes, so an edit to one slot
    ''' should cover its sibling fields too.
    ''' </summary>
    Friend WithEvents impurity5ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents captionLabel12 As System.Windows.Forms.Label
    Friend WithEvents captionLabel11 As System.Windows.Forms.Label
    Friend WithEvents captionLabel10 As System.Windows.Forms.Label
    Friend WithEvents captionLabel9 As System.Windows.Forms.Label
    Friend WithEvents captionLabel14 As System.Windows.Forms.Label
    Friend WithEvents captionLabel15 As System.Windows.Forms.Label
    Friend WithEvents impurityPercent6TextBox As System.Windows.Forms.TextBox
    Friend WithEvents captionLabel16 As System.Windows.Forms.Label
    Friend WithEvents impurity6TextBox As System.Windows.Forms.TextBox
    Friend WithEvents impurity6ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents impurity7TextBox As System.Windows.Forms.TextBox
    Friend WithEvents impurity7ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents captionLabel17 As System.Windows.Forms.Label
    Friend WithEvents impurityPercent7TextBox As System.Windows.Forms.TextBox
    Friend WithEvents captionLabel18 As System.Windows.Forms.Label
    Friend WithEvents captionLabel6 As System.Windows.Forms.Label
    Friend WithEvents captionLabel19 As System.Windows.Forms.Label
    Friend WithEvents captionLabel20 As System.Windows.Forms.Label
    Friend WithEvents captionLabel7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend access opens these controls to any code in the same assembly, not only to this form.
    ''' </summary>
    Friend WithEvents impurityPercent1DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents captionLabel21 As System.Windows.Forms.Label
    Friend WithEvents captionLabel22 As System.Windows.Forms.Label
    Friend WithEvents captionLabel24 As System.Windows.Forms.Label
    ''' <summary>
    ''' Removing or renaming a field here breaks, at compile time, any Handles clause or other code
    ''' that refers to it.
    ''' </summary>
    Friend WithEvents impurityPercent7DecimalTextBox As System.Windows.Forms.TextBox

End Class
End Namespace
