Namespace EvraNo
Partial Class EntryForm2
    Inherits System.Windows.Forms.Form

    Friend WithEvents _backMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _barcodesMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _backgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents _gwmRefLabel As System.Windows.Forms.Label
    Friend WithEvents _subMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _saveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _odorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _deviationComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _groundWaterColorComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _pumpedVolumeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _sinkLayerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _floatLayerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _clarityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label33 As System.Windows.Forms.Label
    Friend WithEvents _inflowComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label23 As System.Windows.Forms.Label
    Friend WithEvents _deviationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groundWaterColorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _sipPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents _mvpBpbButton As System.Windows.Forms.Button
    Friend WithEvents _groundWaterUnitLabel As System.Windows.Forms.Label
    Friend WithEvents _groundWaterLevelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label22 As System.Windows.Forms.Label
    Friend WithEvents _phDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _ecUnitButton As System.Windows.Forms.Button
    Friend WithEvents _ecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _temperatureTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _temperatureDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label17 As System.Windows.Forms.Label
End Class
End Namespace
