Option Strict Off
Option Explicit On

Imports Microsoft.WindowsCE.Forms

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WaterBottomProfileForm
    Inherits System.Windows.Forms.Form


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
    Private _bank1LatitudeChanged As Boolean = False
    Private _bank1LongitudeChanged As Boolean = False
    Private _bank2LatitudeChanged As Boolean = False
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
