' Holds, as fields of a Windows Forms form, the menu items, labels, buttons, a combo box, a check
' box and text boxes named for depth, view depth, pH, O2 and redox readings. Each is declared
' Friend WithEvents, so methods of the class can subscribe to its events with Handles clauses and
' other code in the same assembly can read or replace it.
Namespace EvraNo
Partial Public Class SampleEntryForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a different control to one moves its
    ''' Handles-bound handlers to the new instance, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents CmdMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CmdNewMonster As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents CmdDeleteCurrentMonster As System.Windows.Forms.MenuItem
    Friend WithEvents CmdCopyCurrentMonster As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents CmdSaveFile As System.Windows.Forms.MenuItem
    Friend WithEvents _lblDepthComma As System.Windows.Forms.Label
    Friend WithEvents _txtDepthDec As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like every field here, this button is Nothing until an instance is assigned, and reading its
    ''' members before then throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents CmdRedoxPlusMin As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents _txtO2Dec As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents _txtRedoxDec As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _txtViewDepthDec As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmdTPlusMin As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _cboDepth As System.Windows.Forms.ComboBox
    Friend WithEvents _txtDepth As System.Windows.Forms.TextBox
    Friend WithEvents _lblDepthM As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _chkAsbestSuspected As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents _txtPh As System.Windows.Forms.TextBox
    Friend WithEvents _txtO2 As System.Windows.Forms.TextBox
    Friend WithEvents _txtRedox As System.Windows.Forms.TextBox

End Class
End Namespace
