Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SmartFieldForm3
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Kept Private and without WithEvents, so no Handles clause can bind to it and other code in
    ''' the assembly cannot reach it; the menu items below can be both.
    ''' </summary>
    Private _mainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Every WithEvents field holds Nothing until InitializeComponent assigns it, and any Handles
    ''' clause on a field is bound only at that assignment; touching these before the constructor
    ''' finishes throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents _menuCmd As System.Windows.Forms.MenuItem
    Friend WithEvents _nextCmd As System.Windows.Forms.MenuItem
    Friend WithEvents _backPanel As System.Windows.Forms.Panel
    Friend WithEvents _label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each indicator row repeats one name with the suffixes U, M, S and Z, giving four mutually
    ''' related checkboxes per indicator.
    ''' </summary>
    Friend WithEvents _chkOliepanU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOliepanM As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOliepanS As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOliepanZ As System.Windows.Forms.CheckBox
    Friend WithEvents _label35 As System.Windows.Forms.Label
    Friend WithEvents _chkH2sU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkH2sM As System.Windows.Forms.CheckBox
    Friend WithEvents _chkH2sS As System.Windows.Forms.CheckBox
    Friend WithEvents _chkH2sZ As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The single-word checkboxes from here on stand outside the suffixed rows; ten of them are
    ''' declared, one per colour name.
    ''' </summary>
    Friend WithEvents _chkWit As System.Windows.Forms.CheckBox
    Friend WithEvents _chkRood As System.Windows.Forms.CheckBox
    Friend WithEvents _label18 As System.Windows.Forms.Label
    Friend WithEvents _chkOplosmiddelU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOplosmiddelM As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOplosmiddelS As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOplosmiddelZ As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOranje As System.Windows.Forms.CheckBox
    Friend WithEvents _label30 As System.Windows.Forms.Label
    Friend WithEvents _chkZeepU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkZeepM As System.Windows.Forms.CheckBox
    Friend WithEvents _chkZeepS As System.Windows.Forms.CheckBox
    Friend WithEvents _chkZeepZ As System.Windows.Forms.CheckBox
    Friend WithEvents _chkGeel As System.Windows.Forms.CheckBox
    Friend WithEvents _label31 As System.Windows.Forms.Label
    Friend WithEvents _chkCreosootU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCreosootM As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCreosootS As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCreosootZ As System.Windows.Forms.CheckBox
    Friend WithEvents _chkBeige As System.Windows.Forms.CheckBox
    Friend WithEvents _label32 As System.Windows.Forms.Label
    Friend WithEvents _chkAromatenU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkAromatenM As System.Windows.Forms.CheckBox
    Friend WithEvents _chkAromatenS As System.Windows.Forms.CheckBox
    Friend WithEvents _chkAromatenZ As System.Windows.Forms.CheckBox
    Friend WithEvents _chkGroen As System.Windows.Forms.CheckBox
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _chkOlieU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOlieM As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOlieS As System.Windows.Forms.CheckBox
    Friend WithEvents _chkOlieZ As System.Windows.Forms.CheckBox
    Friend WithEvents _chkBlauw As System.Windows.Forms.CheckBox
    Friend WithEvents _label17 As System.Windows.Forms.Label
    Friend WithEvents _chkDieselU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkDieselM As System.Windows.Forms.CheckBox
    Friend WithEvents _chkDieselS As System.Windows.Forms.CheckBox
    Friend WithEvents _chkDieselZ As System.Windows.Forms.CheckBox
    Friend WithEvents _chkBruin As System.Windows.Forms.CheckBox
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _chkBenzineU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkBenzineM As System.Windows.Forms.CheckBox
    Friend WithEvents _chkBenzineS As System.Windows.Forms.CheckBox
    Friend WithEvents _chkBenzineZ As System.Windows.Forms.CheckBox
    Friend WithEvents _chkGrijs As System.Windows.Forms.CheckBox
    Friend WithEvents _label37 As System.Windows.Forms.Label
    Friend WithEvents _chkAmmoniakU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkAmmoniakM As System.Windows.Forms.CheckBox
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _chkAmmoniakS As System.Windows.Forms.CheckBox
    Friend WithEvents _label19 As System.Windows.Forms.Label
    Friend WithEvents _chkAmmoniakZ As System.Windows.Forms.CheckBox
    Friend WithEvents _chkZwart As System.Windows.Forms.CheckBox
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _label27 As System.Windows.Forms.Label
    Friend WithEvents _label28 As System.Windows.Forms.Label
    Friend WithEvents _label22 As System.Windows.Forms.Label
    Friend WithEvents _label23 As System.Windows.Forms.Label
    Friend WithEvents _label24 As System.Windows.Forms.Label
    Friend WithEvents _label25 As System.Windows.Forms.Label
    Friend WithEvents _label20 As System.Windows.Forms.Label
    Friend WithEvents _label21 As System.Windows.Forms.Label
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _label13 As System.Windows.Forms.Label
    Friend WithEvents _label16 As System.Windows.Forms.Label
    Friend WithEvents _label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' The PID reading has both a combo box and a text box, and its unit likewise; which one
    ''' carries the value is decided outside these declarations.
    ''' </summary>
    Friend WithEvents _cboPid As System.Windows.Forms.ComboBox
    Friend WithEvents _label29 As System.Windows.Forms.Label
    Friend WithEvents _label38 As System.Windows.Forms.Label
    Friend WithEvents _label34 As System.Windows.Forms.Label
    Friend WithEvents _label39 As System.Windows.Forms.Label
    Friend WithEvents _lblDiepteVanTot As System.Windows.Forms.Label
    Friend WithEvents _label15 As System.Windows.Forms.Label
    Friend WithEvents _lblLaagNummer As System.Windows.Forms.Label
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _lblBoringNummer As System.Windows.Forms.Label
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents _cmdBestandOpslaan As System.Windows.Forms.MenuItem
    Friend WithEvents _cmdHoofdKleur As System.Windows.Forms.Button
    Friend WithEvents _cmdBijKleur As System.Windows.Forms.Button
    Friend WithEvents _chkGeurAndersU As System.Windows.Forms.CheckBox
    Friend WithEvents _chkGeurAndersM As System.Windows.Forms.CheckBox
    Friend WithEvents _geurTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _chkGeurAndersS As System.Windows.Forms.CheckBox
    Friend WithEvents _chkGeurAndersZ As System.Windows.Forms.CheckBox
    Friend WithEvents _pidUnitTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _pidTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _cboPidUnit As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' This is the only indicator with a fifth suffix, G, so its row has five checkboxes where the
    ''' others have four.
    ''' </summary>
    Friend WithEvents _chkOliepanG As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Starts as Nothing and is never created here, so a caller must assign it before any code
    ''' reads it.
    ''' </summary>
    Public curProject As B2B6DataProject
    ''' <summary>
    ''' Created with New at field initialisation, so the form always has a drilling and a drilling
    ''' level even if the caller never assigns them; a caller that assigns its own replaces these
    ''' instances.
    ''' </summary>
    Public curDrilling As New B2B6DataProjectSIKB2000Drilling
    Public curDrillingLevel As New B2B6DataProjectSIKB2000DrillingDrillingLevel
    ''' <summary>
    ''' In Visual Basic the number is the upper bound, so this array has 11 slots, each Nothing
    ''' until filled.
    ''' </summary>
    Dim _firstCheckBoxes(10) As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Upper bound 44 gives 45 slots, which is exactly the number of suffixed indicator checkboxes
    ''' declared above: ten rows of four plus the five-box row; the slots stay Nothing until filled.
    ''' </summary>
    Dim _allBoxes(44) As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The Integer literal is converted to its decimal text on assignment, so the field holds the
    ''' string "2128167609" and any comparison with it is a string comparison, not a numeric one.
    ''' </summary>
    Dim _lookupOne As String = 2128167609
    Dim _lookupTwo As String = 65535  '16711680 is blauw en 65535 is geel
    ''' <summary>
    ''' Int32.MinValue is likewise stored as text, giving "-2147483648".
    ''' </summary>
    Dim _lookupThree As String = Int32.MinValue
    Dim _lookupFour As String = 65535 '16711680 is blauw en 65535 is geel
    ''' <summary>
    ''' Both checkbox trackers start as Nothing, so any code that reads them must allow for no
    ''' checkbox having been recorded yet.
    ''' </summary>
    Dim _pendingCheckBox As System.Windows.Forms.CheckBox = Nothing
    Dim _lastCheckBox As System.Windows.Forms.CheckBox = Nothing

    ''' <summary>
    ''' InitializeComponent must run first so every control field above is set before anything else
    ''' on the form can use it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, meaning an explicit Dispose
        ' call; a finalizer call with False must not touch other managed objects.
        If disposing Then
            ' The guard covers a form whose designer code creates no container, leaving
            ' _components as Nothing.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' Called on both paths so the base Form always releases its own controls and window
        ' handle, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
