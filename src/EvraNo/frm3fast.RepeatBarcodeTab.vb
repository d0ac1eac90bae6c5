' Declares, as one part of the partial form class frm3fast, the buttons, check box, combo boxes,
' list boxes, text boxes and labels that the class's other parts can reach as fields.
Namespace EvraNo
Partial Class frm3fast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because each field is declared WithEvents, a method with a Handles clause naming it receives
    ''' that control's events, and assigning a different control to the field moves those handlers
    ''' to the new control. Friend access lets any code in the same assembly reach these controls.
    ''' </summary>
    Friend WithEvents _miscItemActionButton As System.Windows.Forms.Button
    Friend WithEvents _miscCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _itemWidthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _miscItemListBox As System.Windows.Forms.ListBox
    Friend WithEvents _itemIntensityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _itemTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _itemSmallComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _miscComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _secondaryColorIntensityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _secondaryColorComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Labels with plain numbered names are kept as fields too, so code elsewhere in the class can
    ''' change their text or visibility at run time.
    ''' </summary>
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _primaryColorIntensityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _primaryColorComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _layerRemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _layerBarcodeCountListBox As System.Windows.Forms.ListBox
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _saveBarcodeListBox As System.Windows.Forms.ListBox
    Friend WithEvents _labTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _goToLabButton As System.Windows.Forms.Button
    Friend WithEvents _labBarcodeListBox As System.Windows.Forms.ListBox
    Friend WithEvents _barcodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label29 As System.Windows.Forms.Label
    Friend WithEvents _labComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _tab3NameLabel As System.Windows.Forms.Label
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _tab3BoringIdLabel As System.Windows.Forms.Label
    Friend WithEvents _label14 As System.Windows.Forms.Label

End Class
End Namespace
