Imports EvraNo.b2b6modGeneralSubs
Imports EvraNo.b2b6modControlFields
Imports EvraNo.modGeneralSubs
Imports System.Data.SqlClient
Imports Microsoft.WindowsCE.Forms
Imports System.Math

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BatchDefinitionForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared Private and without WithEvents, so no Handles clause can attach to this menu's own
    ''' events. Its items are declared separately below with WithEvents, and handlers hook in at the
    ''' item level.
    ''' </summary>
    Private _mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents RequiredBoreCountLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel9 As System.Windows.Forms.Label
    Friend WithEvents RequiredGripCountLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel14 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel12 As System.Windows.Forms.Label
    Friend WithEvents CompartmentCountLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel11 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel143 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel15 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel16 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel17 As System.Windows.Forms.Label
    Friend WithEvents TimeBoundObservationTitleLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel19 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel133 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents MaximumDensityDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MethodTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProtocolTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LayingTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MaterialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel10 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel8 As System.Windows.Forms.Label
    Friend WithEvents MenuItemTwo As System.Windows.Forms.MenuItem
    Friend WithEvents ViewSampleNamePlanMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CaptionLabel13 As System.Windows.Forms.Label
    Friend WithEvents DepthFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DepthFromDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DepthToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DepthToDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel18 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel20 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel21 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel22 As System.Windows.Forms.Label
    Friend WithEvents SeeAppendixLabel As System.Windows.Forms.Label
    Friend WithEvents SafetyLevelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SafetyLevelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CaptionLabel24 As System.Windows.Forms.Label

    ''' <summary>
    ''' These four fields are Public, so code outside the form can read them or replace them. Each
    ''' starts as a fresh instance created during construction. That happens before the body of New
    ''' runs, so none of them is Nothing right after the form is created.
    ''' </summary>
    Public curProject As New B2B6DataProject
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    Public curPartijkeuringPlan As New B2B6DataProjectSIKB1000BatchPlan
    Public curPartijkeuringForm As New B2B6DataProjectSIKB1000BatchForm

    ''' <summary>
    ''' Like the Public data objects above, these are created with the form, but only code inside
    ''' this class can reach them.
    ''' </summary>
    Private _sieveTest As New B2B6DataProjectSIKB1000BatchFormSieveTest
    Private _definition As New B2B6DataProjectSIKB1000BatchFormDefinition
    ''' <summary>
    ''' This field starts as Nothing, not as an empty string. Any check on it has to treat Nothing
    ''' as a possible value.
    ''' </summary>
    Private _pendingMessage As String
    ''' <summary>
    ''' A VB array bound is the upper index, so this holds 19 slots numbered 0 to 18. Every slot
    ''' stays Nothing until it is assigned.
    ''' </summary>
    Private _grabbingTextBoxes(18) As TextBox
    ''' <summary>
    ''' This holds 28 slots numbered 0 to 27, each Nothing until assigned. Loops over it must stop
    ''' at 27 or use UBound, or they fail with an index-out-of-range error.
    ''' </summary>
    Private _grabbingLabels(27) As Label
    ''' <summary>
    ''' This field starts at 0, the Integer default, which is also the first valid index of the
    ''' arrays above.
    ''' </summary>
    Private _panelHeight As Integer
    ''' <summary>
    ''' This field starts as True, the opposite of the Boolean default. It stays True from
    ''' construction until some code sets it to False.
    ''' </summary>
    Private _isLoading As Boolean = True
    ''' <summary>
    ''' This field starts as Nothing, so comparing it against a control's Text before it has ever
    ''' been assigned compares against Nothing.
    ''' </summary>
    Private _batchProtocol As String
    ''' <summary>
    ''' This field starts at -1, which lies outside the item index range of a ComboBox (0 and up).
    ''' It cannot be mistaken for a stored first item the way the Integer default 0 could.
    ''' </summary>
    Private _savedComboIndex As Integer = -1

    ''' <summary>
    ''' By the time this body runs, every field initializer above has already executed. The data
    ''' objects therefore exist before any control is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True when Dispose is called explicitly and False when called from
        ' the finalizer. Managed components are released only in the True case, because during
        ' finalization they may already have been collected.
        If disposing Then
            ' This guard skips the Dispose call when the container was never created, which avoids
            ' a NullReferenceException.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base call runs on every path, whatever the value of disposing. This lets the Form
        ' itself release its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
