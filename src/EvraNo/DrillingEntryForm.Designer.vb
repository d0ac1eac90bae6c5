Namespace EvraNo
Partial Class DrillingEntryForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _backgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents _groundLevelTypeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _referenceLevelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _referenceLevelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _referenceLevelLabel As System.Windows.Forms.Label
    Friend WithEvents _groundLevelTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _groundLevelTypeLabel As System.Windows.Forms.Label
    Friend WithEvents _latitudeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _gpsButton As System.Windows.Forms.Button
    Friend WithEvents _latitudeNsButton As System.Windows.Forms.Button
    Friend WithEvents _longitudeEwButton As System.Windows.Forms.Button
    Friend WithEvents _longitudeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _longitudeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _latitudeLabel As System.Windows.Forms.Label
    Friend WithEvents _latitudeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _coordinatesLabel As System.Windows.Forms.Label
    Friend WithEvents _detailItemCmMinLabel As System.Windows.Forms.Label
    Friend WithEvents _groundLevelPlusMinusButton As System.Windows.Forms.Button
    Friend WithEvents _groundLevelLabel As System.Windows.Forms.Label
    Friend WithEvents _casingTotalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _detailItemMinusSignLabel As System.Windows.Forms.Label
    Friend WithEvents _casingFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _detailItemLabel As System.Windows.Forms.Label
    Friend WithEvents _bentoniteTotalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _bentoniteFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groundLevelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _levelLabel As System.Windows.Forms.Label
    Friend WithEvents _nameLabel As System.Windows.Forms.Label
    Friend WithEvents _typeLabel As System.Windows.Forms.Label
    Friend WithEvents _drillingIdLabel As System.Windows.Forms.Label
    Friend WithEvents _headerLabel As System.Windows.Forms.Label
    Friend WithEvents _depthLabel As System.Windows.Forms.Label
    Friend WithEvents _unitLabel As System.Windows.Forms.Label
    Friend WithEvents _groundLevelDecimalTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
