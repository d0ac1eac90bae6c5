Namespace EvraNo
Partial Class BatchDefinitionForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _nextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _inputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents FirstMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _saveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _frequencyTextLabel As System.Windows.Forms.Label
    Friend WithEvents MaterialLabel As System.Windows.Forms.Label
    Friend WithEvents MaterialComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LayingLabel As System.Windows.Forms.Label
    Friend WithEvents LayingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ProtocolLabel As System.Windows.Forms.Label
    Friend WithEvents ProtocolComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MethodLabel As System.Windows.Forms.Label
    Friend WithEvents MethodComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MethodUnitLabel As System.Windows.Forms.Label
    Friend WithEvents MinimumGripSizeUnitLabel As System.Windows.Forms.Label
    Friend WithEvents MinimumGripSizeLabel As System.Windows.Forms.Label
    Friend WithEvents MinimumMonsterSizeUnitLabel As System.Windows.Forms.Label
    Friend WithEvents MinimumMonsterSizeLabel As System.Windows.Forms.Label
    Friend WithEvents RepeatCountUnitLabel As System.Windows.Forms.Label
    Friend WithEvents RepeatCountLabel As System.Windows.Forms.Label
    Friend WithEvents DetailLabel34 As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents InspectionIdLabel As System.Windows.Forms.Label
    Friend WithEvents GripFrequencyLabel As System.Windows.Forms.Label
    Friend WithEvents FlowTextLabel As System.Windows.Forms.Label
    Friend WithEvents FlowUnitLabel As System.Windows.Forms.Label
    Friend WithEvents GripFrequencyUnitLabel As System.Windows.Forms.Label
    Friend WithEvents BatchVolumeLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel74 As System.Windows.Forms.Label
    Friend WithEvents BatchMassLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel5 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel4 As System.Windows.Forms.Label
    Friend WithEvents MaximumDensityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FlowTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MaximumDensityButton As System.Windows.Forms.Button
    Friend WithEvents CaptionLabel6 As System.Windows.Forms.Label
    Friend WithEvents UsedD95Label As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel7 As System.Windows.Forms.Label
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
End Class
End Namespace
