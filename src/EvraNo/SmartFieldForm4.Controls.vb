Option Strict Off
Option Explicit On
Namespace EvraNo
Partial Public Class SmartFieldForm4
    Inherits System.Windows.Forms.Form

#Region " Controls and Variables "

    ''' <summary>
    ''' Every control here is declared WithEvents, so a Handles clause in any other part of this
    ''' partial class binds to whichever instance the field currently holds; assigning a new control
    ''' to a field moves those handlers onto it, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Friend access lets any code in the same assembly read or change this control and its
    ''' siblings, unlike the Private checkboxes further down.
    ''' </summary>
    Friend WithEvents ContentCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents DetailLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ValueLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents ItemLabel As System.Windows.Forms.Label
    Friend WithEvents PrefixLabel As System.Windows.Forms.Label
    Friend WithEvents SuffixLabel As System.Windows.Forms.Label
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents HelpLabel As System.Windows.Forms.Label
    Friend WithEvents ToolLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' A MainMenu shows on the form only once it is assigned to the form's Menu property, so
    ''' declaring it here does not display it.
    ''' </summary>
    Friend WithEvents MainNavMenu As System.Windows.Forms.MainMenu
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LogLabel As System.Windows.Forms.Label
    Friend WithEvents ClockLabel As System.Windows.Forms.Label
    Friend WithEvents TimerLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Private limits these checkboxes to this class, yet all partial parts of the class share the
    ''' same fields, so their Handles clauses and state reads can sit in any of those parts.
    ''' </summary>
    Private WithEvents ArchiveCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ExportCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents PrintCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents SaveCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ResetCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ApplyCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents LockCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents HideCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ShowCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents EnableCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents DisableCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents SelectCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents FilterCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' All of these fields start as Nothing, so code that touches a control before it is created
    ''' and assigned throws a NullReferenceException. SortCheckBox is the second box of the first
    ''' deviation row, which InitializeComponent creates as Check01.
    ''' </summary>
    Private Function SortCheckBox() As System.Windows.Forms.CheckBox
        Return Check01
    End Function

#End Region

End Class 'SmartFieldForm4
End Namespace
