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
