' Holds the labels, text boxes and menu items of WaterBottomProfileForm, declared as fields so the
' form's other code can reach and wire them. Because the class is Partial, these declarations join
' the form's other parts as a single class that inherits Form.
Namespace EvraNo
Partial Public Class WaterBottomProfileForm
    Inherits Form

    ''' <summary>
    ''' Every field here is Friend WithEvents, so a method in the class with a Handles clause on it
    ''' receives its events, and assigning another control to the field moves those handlers onto
    ''' the new instance.
    ''' </summary>
    Friend WithEvents Label28 As Label
    ''' <summary>
    ''' Text boxes come in pairs that share a Depth prefix, one name ending in DecimalTextBox;
    ''' renaming either field breaks every Handles clause or reference that names it.
    ''' </summary>
    Friend WithEvents Depth050DepthDecimalTextBox As TextBox
    Friend WithEvents Depth050DepthTextBox As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Depth04SolidBedDecimalTextBox As TextBox
    Friend WithEvents Depth04SolidBedTextBox As TextBox
    Friend WithEvents Depth04DepthDecimalTextBox As TextBox
    Friend WithEvents Depth04DepthTextBox As TextBox
    Friend WithEvents Depth025SolidBedDecimalTextBox As TextBox
    Friend WithEvents Depth025SolidBedTextBox As TextBox
    Friend WithEvents Depth025DepthDecimalTextBox As TextBox
    Friend WithEvents Depth025DepthTextBox As TextBox
    Friend WithEvents Depth01SolidBedDecimalTextBox As TextBox
    Friend WithEvents Depth01SolidBedTextBox As TextBox
    Friend WithEvents Label53 As Label
    Friend WithEvents Depth01DepthDecimalTextBox As TextBox
    Friend WithEvents Depth01DepthTextBox As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents Depth000SolidBedDecimalTextBox As TextBox
    Friend WithEvents Depth000SolidBedTextBox As TextBox
    Friend WithEvents Label58 As Label
    Friend WithEvents Depth000DepthDecimalTextBox As TextBox
    Friend WithEvents Depth000DepthTextBox As TextBox
    Friend WithEvents Label49 As Label
    Friend WithEvents WaterwayWidthDecimalTextBox As TextBox
    Friend WithEvents Label63 As Label
    Friend WithEvents Label64 As Label
    Friend WithEvents Label61 As Label
    ''' <summary>
    ''' These are MenuItem objects from the older Windows Forms menu API, so they attach to a
    ''' MainMenu or ContextMenu rather than to a MenuStrip.
    ''' </summary>
    Friend WithEvents NewProfileMenuItem As MenuItem
    Friend WithEvents MenuRootItem As MenuItem
    Friend WithEvents MenuItem3 As MenuItem
    Friend WithEvents MenuItem4 As MenuItem
    Friend WithEvents CopyCurrentProfileMenuItem As MenuItem

End Class
End Namespace
