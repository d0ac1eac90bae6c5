Option Explicit On
Imports System
Imports System.Windows.Forms
Imports Microsoft.WindowsCE.Forms

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SmartFieldForm5

    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The main menu is declared without WithEvents, so no Handles clause can attach to it
    ''' directly. The menu items below are declared WithEvents, so their Click events can be handled
    ''' with Handles clauses.
    ''' </summary>
    Private _mainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Friend visibility lets any code in the same assembly reach these controls, not only this
    ''' form. With WithEvents, a method with a Handles clause for one of these fields receives its
    ''' events, and the handler follows the field if it is reassigned.
    ''' </summary>
    Friend WithEvents _nextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Groups F down to A each get the same set of controls: labels for raster, boring count,
    ''' sample count and volume, each paired with its own background label, plus area, average and
    ''' average-dec text boxes. A change to one group's set has to be matched in the other five to
    ''' keep the layout consistent.
    ''' </summary>
    Friend WithEvents _backgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents _batchIdLabel As System.Windows.Forms.Label
    Friend WithEvents _label23 As System.Windows.Forms.Label
    Friend WithEvents _nameLabel As System.Windows.Forms.Label
    Friend WithEvents _label34 As System.Windows.Forms.Label
    Friend WithEvents _totalAreaLabel As System.Windows.Forms.Label
    Friend WithEvents _totalAreaBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _totalBoringsLabel As System.Windows.Forms.Label
    Friend WithEvents _totalBoringCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _totalVolumeLabel As System.Windows.Forms.Label
    Friend WithEvents _totalVolumeBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _label118 As System.Windows.Forms.Label
    Friend WithEvents _groupFRasterLabel As System.Windows.Forms.Label
    Friend WithEvents _groupFRasterBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupFBoringCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupFBoringCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupFSampleCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupFSampleCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupFVolumeLabel As System.Windows.Forms.Label
    Friend WithEvents _groupFVolumeBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupFAreaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupFAverageDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupFAverageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label106 As System.Windows.Forms.Label
    Friend WithEvents _label107 As System.Windows.Forms.Label
    Friend WithEvents _groupERasterLabel As System.Windows.Forms.Label
    Friend WithEvents _groupERasterBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupEBoringCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupEBoringCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupESampleCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupESampleCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupEVolumeLabel As System.Windows.Forms.Label
    Friend WithEvents _groupEVolumeBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupEAreaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupEAverageDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupEAverageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label96 As System.Windows.Forms.Label
    Friend WithEvents _label97 As System.Windows.Forms.Label
    Friend WithEvents _groupDRasterLabel As System.Windows.Forms.Label
    Friend WithEvents _groupDRasterBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupDBoringCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupDBoringCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupDSampleCountLabel As System.Windows.Forms.Label
    Friend WithEvents _groupDSampleCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupDVolumeLabel As System.Windows.Forms.Label
    Friend WithEvents _groupDVolumeBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _groupDAreaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupDAverageDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupDAverageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label86 As System.Windows.Forms.Label
    Friend WithEvents _label87 As System.Windows.Forms.Label
    Friend WithEvents _totalSamplesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _calcSamplesByTotalButton As System.Windows.Forms.Button
    Friend WithEvents _calcSamplesByPlanButton As System.Windows.Forms.Button
    Friend WithEvents _boringCoverLabel As System.Windows.Forms.Label
    Friend WithEvents _calcSamplesByTotalHelpButton As System.Windows.Forms.Button
    Friend WithEvents _calcSamplesByPlanHelpButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Each group has one manual boring count text box here and one manual sample count text box
    ''' below, again in order F to A. These sit alongside the computed count labels declared above.
    ''' </summary>
    Friend WithEvents _groupFManualBoringCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupEManualBoringCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupDManualBoringCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupCManualBoringCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupBManualBoringCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupAManualBoringCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupFManualSampleCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupEManualSampleCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupDManualSampleCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupCManualSampleCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupBManualSampleCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _groupAManualSampleCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _selfFillHelpButton As System.Windows.Forms.Button
    Friend WithEvents _selfFillButton As System.Windows.Forms.Button
    Friend WithEvents _selfFillCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Besides the computed totals declared near the top, the total sample count and total boring
    ''' count each have a manual label.
    ''' </summary>
    Friend WithEvents _totalSampleCountBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents _totalSampleCountManualLabel As System.Windows.Forms.Label
    Friend WithEvents _totalBoringCountManualLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The raster manual labels run from group A to F, the reverse of the F-to-A order used
    ''' elsewhere, so index-based code must not assume one order for every set.
    ''' </summary>
    Friend WithEvents _groupARasterManualLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBRasterManualLabel As System.Windows.Forms.Label
    Friend WithEvents _groupCRasterManualLabel As System.Windows.Forms.Label
    Friend WithEvents _groupDRasterManualLabel As System.Windows.Forms.Label
    Friend WithEvents _groupERasterManualLabel As System.Windows.Forms.Label
    Friend WithEvents _groupFRasterManualLabel As System.Windows.Forms.Label

    ''' <summary>
    ''' Both objects are Public and created with New, so they exist before the constructor body runs
    ''' and are not Nothing at first. A caller may replace them after construction, so code here
    ''' should read these fields when it needs them rather than keep earlier references.
    ''' </summary>
    Public curProject As New B2B6DataProject
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch


    ''' <summary>
    ''' These objects are initialised in their declarations, so each new form gets its own fresh
    ''' instances, not shared with any other form.
    ''' </summary>
    Private _batchPlan As New B2B6DataProjectSIKB1000BatchPlan
    Private _batchForm As New B2B6DataProjectSIKB1000BatchForm

    ''' <summary>
    ''' In Visual Basic the declared bound is the upper index, so this array has 19 slots, 0 to 18,
    ''' all Nothing until assigned. Index 19 throws IndexOutOfRangeException, and reading an
    ''' unassigned slot's members throws NullReferenceException.
    ''' </summary>
    Private _grabbingTextBoxes(18) As System.Windows.Forms.TextBox
    ''' <summary>
    ''' By the same rule this array has 28 slots, 0 to 27, all Nothing until assigned.
    ''' </summary>
    Private _labels(27) As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level is Private, and this flag starts True for every new form.
    ''' </summary>
    Dim _isReady As Boolean = True
    ''' <summary>
    ''' There is no initializer, so the value is Nothing rather than an empty string until assigned.
    ''' Comparing it with = "" treats Nothing as equal, but calling Length or other members on it
    ''' throws NullReferenceException.
    ''' </summary>
    Dim _batchCode As String

    ''' <summary>
    ''' Field initializers, including the four objects created with New above, run before this body,
    ''' so they already exist when InitializeComponent is called. Every control field stays Nothing
    ''' until something assigns it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when the call comes through Dispose and False when it comes from the
        ' finalizer. Owned components are released only in the first case, because during
        ' finalization they may already have been collected.
        If disposing Then
            ' The check keeps Dispose from throwing NullReferenceException when no container was
            ' ever assigned.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' This call runs whether disposing is True or False, so the base Form always releases its
        ' own resources, including its window handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
