' Declares the check box and menu item fields of a Windows Forms dialog, with no logic of its own.
' The check boxes form rows by material name (plastic, slakken, houtskool, metal, wood, coalAsh,
' peat), each crossed with the letters B, L, U, S, M and Z, plus two deviation rows that carry
' only some of those letters. Every field is declared WithEvents, so any handler with a Handles
' clause naming one of these fields is attached whenever a control is assigned to it.
Namespace EvraNo
Partial Class SmartFieldForm4
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' These fields stay Nothing until a control is assigned. The deviation1 row has only M and Z
    ''' boxes, so the rows do not form a full grid.
    ''' </summary>
    Private WithEvents deviation1MCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents deviation1ZCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents plasticBCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents plasticLCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents plasticUCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents plasticSCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents plasticMCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents plasticZCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents slakkenBCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents slakkenLCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents slakkenUCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents slakkenSCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents slakkenMCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents slakkenZCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents houtskoolBCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents houtskoolLCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents houtskoolUCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents houtskoolSCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents houtskoolMCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents houtskoolZCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents metalBCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents metalLCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents metalUCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents metalSCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents metalMCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents metalZCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents woodBCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents woodLCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents woodUCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents woodSCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents woodMCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents woodZCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents coalAshBCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents coalAshLCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents coalAshUCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents coalAshSCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents coalAshMCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents coalAshZCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents peatBCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents peatLCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Peat declares S before U, unlike the other rows. Field order does not set the on-screen tab
    ''' order, which comes from each control's TabIndex.
    ''' </summary>
    Private WithEvents peatSCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents peatUCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The deviation2 row has only L, Z and S boxes, and its declarations are mixed in with the
    ''' peat fields.
    ''' </summary>
    Private WithEvents deviation2LCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents peatMCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents peatZCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents deviation2ZCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents deviation2SCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Unlike the Private check boxes, the menu items are Friend, so other code in the same
    ''' assembly can reach them. MenuItem belongs to the older MainMenu and ContextMenu API, not
    ''' ToolStrip.
    ''' </summary>
    Friend WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents saveFileMenuItem As System.Windows.Forms.MenuItem

#End Region
End Class
End Namespace
