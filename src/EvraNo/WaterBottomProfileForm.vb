Option Strict Off
Option Explicit On

Imports Microsoft.WindowsCE.Forms

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WaterBottomProfileForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _depth050DepthDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth050DepthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label29 As System.Windows.Forms.Label
    Friend WithEvents _label31 As System.Windows.Forms.Label
    Friend WithEvents _label32 As System.Windows.Forms.Label
    Friend WithEvents _label35 As System.Windows.Forms.Label
    Friend WithEvents _depth04SolidBedDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth04SolidBedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _depth04DepthDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth04DepthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents _label15 As System.Windows.Forms.Label
    Friend WithEvents _label16 As System.Windows.Forms.Label
    Friend WithEvents _depth025SolidBedDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth025SolidBedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label17 As System.Windows.Forms.Label
    Friend WithEvents _depth025DepthDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth025DepthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label18 As System.Windows.Forms.Label
    Friend WithEvents _label20 As System.Windows.Forms.Label
    Friend WithEvents _label21 As System.Windows.Forms.Label
    Friend WithEvents _label22 As System.Windows.Forms.Label
    Friend WithEvents _depth01SolidBedDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth01SolidBedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label53 As System.Windows.Forms.Label
    Friend WithEvents _depth01DepthDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth01DepthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label44 As System.Windows.Forms.Label
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _depth000SolidBedDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth000SolidBedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label58 As System.Windows.Forms.Label
    Friend WithEvents _depth000DepthDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _depth000DepthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label49 As System.Windows.Forms.Label
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _waterwayWidthDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label13 As System.Windows.Forms.Label
    Friend WithEvents _label63 As System.Windows.Forms.Label
    Friend WithEvents _label64 As System.Windows.Forms.Label
    Friend WithEvents _label61 As System.Windows.Forms.Label
    Friend WithEvents _newProfileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRootItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents _copyCurrentProfileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _deleteCurrentProfileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _saveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _depth000Label As System.Windows.Forms.Label
    Friend WithEvents _depth09Label As System.Windows.Forms.Label
    Friend WithEvents _depth075Label As System.Windows.Forms.Label
    Friend WithEvents _label19 As System.Windows.Forms.Label
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _label54 As System.Windows.Forms.Label
    Friend WithEvents _label52 As System.Windows.Forms.Label
    Friend WithEvents _label43 As System.Windows.Forms.Label
    Friend WithEvents _label38 As System.Windows.Forms.Label
    Friend WithEvents _label34 As System.Windows.Forms.Label
    Friend WithEvents _label33 As System.Windows.Forms.Label
    Friend WithEvents _label30 As System.Windows.Forms.Label
    Friend WithEvents _label25 As System.Windows.Forms.Label
    Friend WithEvents _label57 As System.Windows.Forms.Label
    Friend WithEvents _label70 As System.Windows.Forms.Label
    Friend WithEvents _label71 As System.Windows.Forms.Label
    Friend WithEvents _label60 As System.Windows.Forms.Label
    Friend WithEvents _label62 As System.Windows.Forms.Label
    Friend WithEvents _label67 As System.Windows.Forms.Label
    Friend WithEvents _label68 As System.Windows.Forms.Label
    Friend WithEvents _label69 As System.Windows.Forms.Label
    Friend WithEvents _label72 As System.Windows.Forms.Label
    ''' <summary>
    ''' Bank 1 position: for latitude and for longitude there is a plain box, a decimal box and a
    ''' hemisphere button (N/S or E/W), and _gps1Button sits beside them; bank 2 repeats the same
    ''' set below.
    ''' </summary>
    Friend WithEvents _latitude1NsButton As System.Windows.Forms.Button
    Friend WithEvents _longitude1EwButton As System.Windows.Forms.Button
    Friend WithEvents _longitude1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _longitude1DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _latitude1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _latitude1DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _gps1Button As System.Windows.Forms.Button
    Friend WithEvents _label48 As System.Windows.Forms.Label
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' Bank 2 controls mirror bank 1 one for one, so any change to how one bank is laid out or read
    ''' has to be made to both sets.
    ''' </summary>
    Friend WithEvents _latitude2NsButton As System.Windows.Forms.Button
    Friend WithEvents _longitude2EwButton As System.Windows.Forms.Button
    Friend WithEvents _longitude2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _longitude2DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _latitude2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _latitude2DecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label73 As System.Windows.Forms.Label
    Friend WithEvents _gps2Button As System.Windows.Forms.Button
    Friend WithEvents _label74 As System.Windows.Forms.Label
    Friend WithEvents _label75 As System.Windows.Forms.Label
    Friend WithEvents _label76 As System.Windows.Forms.Label
    ''' <summary>
    ''' Windows Mobile soft input panel; as a WithEvents field its events can be handled to react
    ''' when the on-screen keyboard opens or closes.
    ''' </summary>
    Friend WithEvents _localSipInputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents _mainMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _gpsSettingsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _convertGpsLocation1MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _convertGpsLocation2MenuItem As System.Windows.Forms.MenuItem

    ' --------------------------------------------------------------------------
    ' VARIABLES
    ' --------------------------------------------------------------------------
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' Class-level Dim is Private; it is created at field initialization, so it is not Nothing
    ''' while the form is built, before other code assigns a profile.
    ''' </summary>
    Dim _currentProfile As New B2B6DataProjectWaterBottomTraverseProfile()

    ''' <summary>
    ''' A VB array bound is the upper index, so this holds 37 slots, 0 to 36, while the form
    ''' declares 36 depth and solid-bed boxes: nine positions (000, 01, 025, 04, 050, 06, 075, 09,
    ''' 100) times two values times two boxes.
    ''' </summary>
    Private _depthTextBoxes(36) As TextBox

    ''' <summary>
    ''' Starts True, while _isDirty2 starts False; they are separate fields, so code that sets or
    ''' tests one does not affect the other.
    ''' </summary>
    Private _isDirty As Boolean = True

    ''' <summary>
    ''' Not initialized, so it is Nothing until assigned, and any member access before that throws
    ''' NullReferenceException.
    ''' </summary>
    Private _currentSounding As B2B6DataProjectWaterBottomTraverseProfileSounding

    Private _isDirty2 As Boolean = False
    ''' <summary>
    ''' Starts True; like the dirty flags, it is only a field and changes nothing until code reads
    ''' it.
    ''' </summary>
    Private _isEnabled As Boolean = True

    ''' <summary>
    ''' An Integer field defaults to 0, not -1, so before any assignment it reads as the first item
    ''' rather than as no selection.
    ''' </summary>
    Private _selectedIndex As Integer
    ''' <summary>
    ''' One flag for each bank and axis, all False at start, so an edit to one coordinate cannot
    ''' mark any of the other three as changed.
    ''' </summary>
    Private _bank2LatitudeChanged As Boolean = False
    Private _bank1LongitudeChanged As Boolean = False
    Private _bank1LatitudeChanged As Boolean = False
    Private _bank2LongitudeChanged As Boolean = False

    ''' <summary>
    ''' Until assigned, each holds Date.MinValue, the value that tells an unset time apart from a
    ''' recorded one.
    ''' </summary>
    Private _bank1MeasuringTime As Date
    Private _bank2MeasuringTime As Date

    ' --------------------------------------------------------------------------
    ' CONSTRUCTOR
    ' --------------------------------------------------------------------------
    Public Sub New()
        ' VB requires the base constructor call to come first, so BuildControls always runs on an
        ' already initialized Form.
        MyBase.New()
        BuildControls()
    End Sub

#Region "Windows Designer"

    ''' <summary>
    ''' The debugger steps over this method rather than into it.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose call (disposing True); AndAlso
        ' short-circuits, so a Nothing container is never dereferenced.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Runs on both paths, whether or not components were disposed, so the base Form always
        ' releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
End Namespace
