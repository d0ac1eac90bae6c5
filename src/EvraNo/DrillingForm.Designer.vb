Namespace EvraNo
Partial Class DrillingForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _menuItemMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemNext As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemTwo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemCopyBoring As System.Windows.Forms.MenuItem
    Friend WithEvents _buttonBoringDetails As System.Windows.Forms.Button
    Friend WithEvents _labelGrind As System.Windows.Forms.Label
    Friend WithEvents _labelVeen As System.Windows.Forms.Label
    Friend WithEvents _labelKlei As System.Windows.Forms.Label
    Friend WithEvents _labelSilt As System.Windows.Forms.Label
    Friend WithEvents _panelBackground As System.Windows.Forms.Panel
    Friend WithEvents _comboDrillingId As System.Windows.Forms.ComboBox
    Friend WithEvents _textName As System.Windows.Forms.TextBox
    Friend WithEvents _labelOne As System.Windows.Forms.Label
    Friend WithEvents _labelThirteen As System.Windows.Forms.Label
    Friend WithEvents _panelLayers As System.Windows.Forms.Panel
    Friend WithEvents _labelEleven As System.Windows.Forms.Label
    Friend WithEvents _menuItemNewBoring As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemFour As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemDeleteBoring As System.Windows.Forms.MenuItem
    Friend WithEvents _labelTwo As System.Windows.Forms.Label
    Friend WithEvents _labelTwelve As System.Windows.Forms.Label
    Friend WithEvents _labelFourteen As System.Windows.Forms.Label
    Friend WithEvents _menuItemCopyBottomLayer As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemDeleteBottomLayer As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemOne As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemSaveFile As System.Windows.Forms.MenuItem
    Friend WithEvents _buttonNewLayer As System.Windows.Forms.Button
    Friend WithEvents _inputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents _labelTen As System.Windows.Forms.Label
    Friend WithEvents _menuItemInsertLayer As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemDeleteLayer As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemThree As System.Windows.Forms.MenuItem
    Friend WithEvents _groundCodeMenuItem As System.Windows.Forms.MenuItem
End Class
End Namespace
