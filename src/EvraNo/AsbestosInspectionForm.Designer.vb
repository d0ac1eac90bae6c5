Namespace EvraNo
Partial Class AsbestosInspectionForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents confirmationComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents materialKindComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents quantityUnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents materialComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents spaceDetailComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents confirmationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents quantityUnitTextBox As System.Windows.Forms.TextBox
    Friend WithEvents quantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents materialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents spaceDetailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents materialDetailsListBox As System.Windows.Forms.ListBox
    Friend WithEvents removeMiscItemButton As System.Windows.Forms.Button
    Friend WithEvents miscItemActionButton As System.Windows.Forms.Button
    Friend WithEvents tab2SpaceNameLabel As System.Windows.Forms.Label
    Friend WithEvents tab2InspectionIdLabel As System.Windows.Forms.Label
    Friend WithEvents label29 As System.Windows.Forms.Label
    Friend WithEvents label30 As System.Windows.Forms.Label
    Friend WithEvents barcodeCountsListBox As System.Windows.Forms.ListBox
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents savedBarcodesListBox As System.Windows.Forms.ListBox
    Friend WithEvents labTextBox As System.Windows.Forms.TextBox
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents sendToLabButton As System.Windows.Forms.Button
    Friend WithEvents labBarcodesListBox As System.Windows.Forms.ListBox
    Friend WithEvents barcodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents labComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents tab3NameLabel As System.Windows.Forms.Label
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents tab3BoreholeIdLabel As System.Windows.Forms.Label
    Friend WithEvents label14 As System.Windows.Forms.Label

End Class
End Namespace
