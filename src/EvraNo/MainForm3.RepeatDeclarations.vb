Namespace EvraNo
Partial Public Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents, like the other controls here, so methods in this partial class can
    ''' handle its events with a Handles clause instead of AddHandler.
    ''' </summary>
    Friend WithEvents _mainPanel As System.Windows.Forms.Panel
    Friend WithEvents _nameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _waterpassStateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label51 As System.Windows.Forms.Label
    Friend WithEvents _label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' InputPanel is the Windows CE soft keyboard. Holding it WithEvents lets a handler react to
    ''' its EnabledChanged event when the keyboard is shown or hidden.
    ''' </summary>
    Friend WithEvents _localInputPanel As Microsoft.WindowsCE.Forms.InputPanel
    ''' <summary>
    ''' Unlike the other fields, this one is Private, so code elsewhere in the assembly cannot reach
    ''' the menu bar itself, while its Friend menu items stay reachable.
    ''' </summary>
    Private WithEvents _mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents _addMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents _deleteWaterpassMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents _deleteSideSightRowMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents _saveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _newWaterpassMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _northUpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _northUpDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _northUpCommaLabel As System.Windows.Forms.Label
    Friend WithEvents _northUpLabel As System.Windows.Forms.Label
    Friend WithEvents _degreesGonsButton As System.Windows.Forms.Button
    Friend WithEvents _foresightLabel As System.Windows.Forms.Label
    Friend WithEvents _sideSightLabel As System.Windows.Forms.Label
    Friend WithEvents _backsightLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckedChanged handler on these check boxes runs whenever Checked changes, including when
    ''' code sets it, not only when the user taps the box.
    ''' </summary>
    Friend WithEvents _foresightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _sideSightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _backsightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _label16 As System.Windows.Forms.Label
    Friend WithEvents _depthLabel As System.Windows.Forms.Label
    Friend WithEvents _angleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _angleDecTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedIndexChanged fires whenever the selected index moves, which also happens when code
    ''' selects an item or when removing or clearing items changes the selection.
    ''' </summary>
    Friend WithEvents _performedWaterpassListBox As System.Windows.Forms.ListBox
    Friend WithEvents _upperWireTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label14 As System.Windows.Forms.Label
    Friend WithEvents _label15 As System.Windows.Forms.Label
    Friend WithEvents _label18 As System.Windows.Forms.Label
    Friend WithEvents _label19 As System.Windows.Forms.Label
    Friend WithEvents _waterpassNumberLabel As System.Windows.Forms.Label

End Class
End Namespace
