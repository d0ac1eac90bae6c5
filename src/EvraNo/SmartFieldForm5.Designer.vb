Namespace EvraNo
Partial Class SmartFieldForm5
    Inherits System.Windows.Forms.Form

    Friend WithEvents _groupCRasterLabel As System.Windows.Forms.Label
    Friend WithEvents _groupCRasterBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupCBoringCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupCBoringCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupCSampleCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupCSampleCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupCVolumeLabel As System.Windows.Forms.Label
    Friend WithEvents _groupCVolumeBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupCAreaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupCAverageDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupCAverageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label76 As System.Windows.Forms.Label
    Friend WithEvents _label77 As System.Windows.Forms.Label
    Friend WithEvents _groupBRasterLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBRasterBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBBoringCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBBoringCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBSampleCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBSampleCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBVolumeLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBVolumeBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBAreaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupBAverageDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupBAverageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label48 As System.Windows.Forms.Label
    Friend WithEvents _label50 As System.Windows.Forms.Label
    Friend WithEvents _groupARasterLabel As System.Windows.Forms.Label
    Friend WithEvents _groupARasterBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupABoringCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupABoringCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupASampleCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupASampleCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupAVolumeLabel As System.Windows.Forms.Label
    Friend WithEvents _groupAVolumeBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupAAreaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupAAverageDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupAAverageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label13 As System.Windows.Forms.Label
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents _saveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _inputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents _menuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents _viewSampleNamePlanMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _calcSamplesByPlanCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _calcSamplesByTotalCheckBox As System.Windows.Forms.CheckBox
End Class
End Namespace
