' Declares the controls of the frm3fast form (menu items, panels, tab pages, buttons, a list box,
' a combo box, text boxes and labels) as Friend WithEvents fields, so event handlers can bind to
' them with Handles clauses. Because the fields are WithEvents, assigning a different control to
' one of them moves any Handles-bound handlers from the old control to the new one.
Namespace EvraNo
Partial Class frm3fast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu item fields; a Click handler runs only once a handler is attached, through Handles or
    ''' AddHandler.
    ''' </summary>
    Friend WithEvents _boringDetailsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _cmdMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents _backgroundPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' The tab control is followed by three tab pages, each declared right after its own background
    ''' panel.
    ''' </summary>
    Friend WithEvents _tabControl As System.Windows.Forms.TabControl
    Friend WithEvents _tabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents _backgroundTab1Panel As System.Windows.Forms.Panel
    Friend WithEvents _tabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents _backgroundTab2Panel As System.Windows.Forms.Panel
    Friend WithEvents _tabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents _backgroundTab3Panel As System.Windows.Forms.Panel
    Friend WithEvents _newLayerButton As System.Windows.Forms.Button
    Friend WithEvents _boringLayersListBox As System.Windows.Forms.ListBox
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _drillingIdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _nameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label13 As System.Windows.Forms.Label
    Friend WithEvents _label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text boxes for loam, clay, peat and gravel, then a depth pair; their Text is a string, so
    ''' numeric use needs parsing.
    ''' </summary>
    Friend WithEvents _loamTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _clayTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _peatTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _gravelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depthToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depthFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _siltLabel As System.Windows.Forms.Label
    Friend WithEvents _clayLabel As System.Windows.Forms.Label
    Friend WithEvents _peatLabel As System.Windows.Forms.Label
    Friend WithEvents _gravelLabel As System.Windows.Forms.Label
    Friend WithEvents _label104 As System.Windows.Forms.Label
    Friend WithEvents _label105 As System.Windows.Forms.Label
    Friend WithEvents _label106 As System.Windows.Forms.Label
    Friend WithEvents _medianLabel As System.Windows.Forms.Label
    Friend WithEvents _tab2NameLabel As System.Windows.Forms.Label
    Friend WithEvents _nameLabel As System.Windows.Forms.Label
    Friend WithEvents _tab2LayerNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _label62 As System.Windows.Forms.Label
    Friend WithEvents _tab2BoringIdLabel As System.Windows.Forms.Label
    Friend WithEvents _label63 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach this button and every control above
    ''' directly.
    ''' </summary>
    Friend WithEvents _deleteMiscItemButton As System.Windows.Forms.Button
End Class
End Namespace
