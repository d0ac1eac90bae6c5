Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BatchPlanForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds the form's menu bar. Like every control field after it, it is declared without New, so
    ''' it holds Nothing until assigned and must not be touched before the constructor's
    ''' InitializeComponent call has run.
    ''' </summary>
    Private _mainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' WithEvents lets methods attach to this control's events through Handles clauses. Assigning a
    ''' different control to the field moves those handlers to the new instance and drops them from
    ''' the old one.
    ''' </summary>
    Friend WithEvents backgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabPageOne As System.Windows.Forms.TabPage
    Friend WithEvents panelTab1 As System.Windows.Forms.Panel
    Friend WithEvents backgroundPanelTab1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' tab1NameLabel and tab1BatchIdLabel are separate controls from the matching name and batch-id
    ''' labels on tabs two to six. Text meant to show on every tab has to be written to each of
    ''' them, because setting one leaves the others unchanged.
    ''' </summary>
    Friend WithEvents tab1NameLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered label fields have names that say nothing of their role. Friend makes them
    ''' reachable from anywhere in the assembly, so check every reference before reusing or renaming
    ''' one.
    ''' </summary>
    Friend WithEvents label83 As System.Windows.Forms.Label
    Friend WithEvents label21 As System.Windows.Forms.Label
    Friend WithEvents locationPlaceLabel As System.Windows.Forms.Label
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents locationAddressLine2Label As System.Windows.Forms.Label
    Friend WithEvents locationAddressLine1Label As System.Windows.Forms.Label
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents locationNameLabel As System.Windows.Forms.Label
    Friend WithEvents label40 As System.Windows.Forms.Label
    Friend WithEvents contactPersonLabel As System.Windows.Forms.Label
    Friend WithEvents clientLabel As System.Windows.Forms.Label
    Friend WithEvents clientMobileLabel As System.Windows.Forms.Label
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents label18 As System.Windows.Forms.Label
    Friend WithEvents label17 As System.Windows.Forms.Label
    Friend WithEvents tab1BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents label24 As System.Windows.Forms.Label
    Friend WithEvents tabPageTwo As System.Windows.Forms.TabPage
    Friend WithEvents backgroundPanelTab2 As System.Windows.Forms.Panel
    Friend WithEvents tab2NameLabel As System.Windows.Forms.Label
    Friend WithEvents label41 As System.Windows.Forms.Label
    Friend WithEvents label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' The laying, material, method, protocol, lab, machine and client type settings each have both
    ''' a ComboBox and a TextBox field. Each of these settings therefore has two controls that can
    ''' hold a value, and code reading one of them does not see the other.
    ''' </summary>
    Friend WithEvents materialComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents volumeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents expectedD95TextBox As System.Windows.Forms.TextBox
    Friend WithEvents densityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents protocolComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents layingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents label68 As System.Windows.Forms.Label
    Friend WithEvents label70 As System.Windows.Forms.Label
    Friend WithEvents label71 As System.Windows.Forms.Label
    Friend WithEvents expectedD95UnitLabel As System.Windows.Forms.Label
    Friend WithEvents expectedD95TextLabel As System.Windows.Forms.Label
    Friend WithEvents label74 As System.Windows.Forms.Label
    Friend WithEvents label75 As System.Windows.Forms.Label
    Friend WithEvents label76 As System.Windows.Forms.Label
    Friend WithEvents label77 As System.Windows.Forms.Label
    Friend WithEvents label78 As System.Windows.Forms.Label
    Friend WithEvents label22 As System.Windows.Forms.Label
    Friend WithEvents methodComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents tab2BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents label27 As System.Windows.Forms.Label
    Friend WithEvents tabPageThree As System.Windows.Forms.TabPage
    Friend WithEvents tabPageFour As System.Windows.Forms.TabPage
    Friend WithEvents tabPageFive As System.Windows.Forms.TabPage
    ''' <summary>
    ''' InputPanel wraps the device's software input panel. It is a component from
    ''' Microsoft.WindowsCE.Forms, not a Control, so it cannot be added to a tab page's Controls
    ''' collection like the fields around it.
    ''' </summary>
    Friend WithEvents inputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents layingTextBox As System.Windows.Forms.TextBox
    Friend WithEvents materialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents methodTextBox As System.Windows.Forms.TextBox
    Friend WithEvents protocolTextBox As System.Windows.Forms.TextBox
    Friend WithEvents safetyLevelLabel As System.Windows.Forms.Label
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents txtVerwachtVochtgehalte As System.Windows.Forms.TextBox
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents depthFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents depthFromDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents depthToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents depthToDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents tabPageSix As System.Windows.Forms.TabPage
    Friend WithEvents backgroundPanelTab6 As System.Windows.Forms.Panel
    Friend WithEvents tab6NameLabel As System.Windows.Forms.Label
    Friend WithEvents label81 As System.Windows.Forms.Label
    Friend WithEvents projectLeaderRemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label43 As System.Windows.Forms.Label
    Friend WithEvents tab6BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents label79 As System.Windows.Forms.Label
    Friend WithEvents label47 As System.Windows.Forms.Label
    Friend WithEvents backgroundPanelTab3 As System.Windows.Forms.Panel
    Friend WithEvents tab3NameLabel As System.Windows.Forms.Label
    Friend WithEvents label20 As System.Windows.Forms.Label
    Friend WithEvents tab3BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents label42 As System.Windows.Forms.Label
    Friend WithEvents label49 As System.Windows.Forms.Label
    Friend WithEvents tab5BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents label64 As System.Windows.Forms.Label
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents executionDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents label16 As System.Windows.Forms.Label
    Friend WithEvents clientTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents samplerOneSignDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents label26 As System.Windows.Forms.Label
    Friend WithEvents samplerOneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label28 As System.Windows.Forms.Label
    Friend WithEvents leaderSignDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents label23 As System.Windows.Forms.Label
    Friend WithEvents leaderLabel As System.Windows.Forms.Label
    Friend WithEvents samplerTwoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents label30 As System.Windows.Forms.Label
    Friend WithEvents menuItemLeft As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents saveFileMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The three cover buttons are ordinary Button controls, separate from the date pickers they
    ''' are named after. Any link between a button and its picker exists only in code that handles
    ''' their events.
    ''' </summary>
    Friend WithEvents executionDateCoverButton As System.Windows.Forms.Button
    Friend WithEvents leaderSignDateCoverButton As System.Windows.Forms.Button
    Friend WithEvents samplerOneSignDateCoverButton As System.Windows.Forms.Button
    Friend WithEvents expectedQualityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents label69 As System.Windows.Forms.Label
    Friend WithEvents maxBatchSizeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents label29 As System.Windows.Forms.Label
    Friend WithEvents label33 As System.Windows.Forms.Label
    Friend WithEvents clientTypeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents massTextBox As System.Windows.Forms.TextBox
    Friend WithEvents leaderSignatureButton As System.Windows.Forms.Button
    Friend WithEvents samplerOneSignatureButton As System.Windows.Forms.Button

#Region " Property Variables "

    ''' <summary>
    ''' Public and created with New as the form is constructed, so a caller that reads it before
    ''' assigning gets a new B2B6DataProject rather than Nothing. Instance field initializers like
    ''' this run before the constructor body, and so before InitializeComponent.
    ''' </summary>
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' curPartijkeuring and _batch are two separate objects of the same type, made by two New
    ''' calls. Filling one does not fill the other, and only curPartijkeuring is reachable from
    ''' outside the form.
    ''' </summary>
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    Private _batch As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' Public, so a caller may assign another plan after construction. The instance created here is
    ''' only the starting value.
    ''' </summary>
    Public curPartijkeuringPlan As New B2B6DataProjectSIKB1000BatchPlan
    ''' <summary>
    ''' The form, definition and tools objects are private and created once per form instance, so
    ''' nothing outside the class can replace them.
    ''' </summary>
    Private _batchForm As New B2B6DataProjectSIKB1000BatchForm
    Private _batchFormDefinition As New B2B6DataProjectSIKB1000BatchFormDefinition
    Private _batchFormTools As New B2B6DataProjectSIKB1000BatchFormTools
    ''' <summary>
    ''' Starts at 1, whereas a TabControl numbers its pages from 0. Keep that offset in mind
    ''' wherever the two are compared or one is set from the other.
    ''' </summary>
    Private _pageIndex As Int32 = 1
    ''' <summary>
    ''' The flags start with hints on, not dirty and not locked. A new form therefore counts as
    ''' having no unsaved changes until something sets _isDirty.
    ''' </summary>
    Private _showHints As Boolean = True
    Private _isDirty As Boolean = False
    Private _isLocked As Boolean = False
    ''' <summary>
    ''' Has no initializer, so it is Nothing until first assigned. Calling a String method on it
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Private _savedText As String
    ''' <summary>
    ''' Both activity descriptions are ordinary instance fields, not constants. Each form gets its
    ''' own copy, and code in the class can change them.
    ''' </summary>
    Private FirstActivityDescription As String = "Partij/serienummer"
    ''' <summary>
    ''' ToLower runs once for each new form, using the current culture. For this text the result
    ''' matches the literal.
    ''' </summary>
    Private SecondActivityDescription As String = "d95".ToLower
    ''' <summary>
    ''' Starts False for every new form, independent of _isLocked and _isDirty.
    ''' </summary>
    Private _isCompleted As Boolean = False

#End Region '/Property Variables'

#Region " FORM CLASS: eigen methodes "

    ''' <summary>
    ''' The field initializers above have already run when this body starts, so the data objects
    ''' exist before InitializeComponent builds the controls. Any setup that touches a control must
    ''' come after this call.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region '/FORM CLASS: eigen methodes'

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when called through Dispose and False when called from the finalizer.
        ' Only in the first case are other managed objects, such as the component container,
        ' released here.
        If disposing Then
            ' The container field is never assigned in the code shown here, so it is checked for
            ' Nothing before Dispose is called on it.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' Runs on both paths, so the base Form always releases its own resources, even when
        ' disposing is False.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
