' Declares the controls of the drilling entry form as Friend WithEvents fields, so Handles clauses
' in any part of this partial class can bind to their events. Each field holds Nothing until a
' control is assigned to it, so no event or property of a control can be used before that
' assignment.
Namespace EvraNo
Partial Class DrillingEntryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Under WithEvents, assigning a new control to a field detaches its Handles-bound handlers
    ''' from the old control and attaches them to the new one, so replacing a control at run time
    ''' keeps its handlers.
    ''' </summary>
    Friend WithEvents _filterLabel As System.Windows.Forms.Label
    Friend WithEvents _overviewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _fileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _viewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _saveFileMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' InputPanel is the Windows CE soft input panel, and WithEvents lets a Handles clause react to
    ''' its EnabledChanged event.
    ''' </summary>
    Friend WithEvents _inputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents _gpsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _gpsSettingsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _convertGpsLocationMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _filterGravelTotalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _filterGravelFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _workingWaterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _workingWaterLabel As System.Windows.Forms.Label
    Friend WithEvents _ecUnitLabel As System.Windows.Forms.Label
    Friend WithEvents _ecUnitButton As System.Windows.Forms.Button
    Friend WithEvents _ecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _ecDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _ecValueLabel As System.Windows.Forms.Label
    Friend WithEvents _filterTotalLabel As System.Windows.Forms.Label
    Friend WithEvents _filterTotalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _filterFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _topOfPipeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _detailItemCommaLabel As System.Windows.Forms.Label
    Friend WithEvents _topOfPipePlusMinButton As System.Windows.Forms.Button
    Friend WithEvents _detailItemPlusMvpLabel As System.Windows.Forms.Label
    Friend WithEvents _topOfPipeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _topOfPipeLabel As System.Windows.Forms.Label
    Friend WithEvents _detailItemsComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _detailItemsListBox As System.Windows.Forms.ListBox
    Friend WithEvents _addDetailItemButton As System.Windows.Forms.Button
    Friend WithEvents _removeDetailItemButton As System.Windows.Forms.Button
    Friend WithEvents _editDetailItemButton As System.Windows.Forms.Button
    ''' <summary>
    ''' This field and the next have different names, so they hold separate TextBox references and
    ''' each has its own Handles bindings.
    ''' </summary>
    Friend WithEvents _groundwaterLevelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groundWaterLevelBox As System.Windows.Forms.TextBox

End Class
End Namespace
