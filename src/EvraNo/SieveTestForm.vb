Namespace EvraNo
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SieveTestForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Container for designer components that are not controls; Dispose releases it only when it
    ''' has been created and only on the disposing path.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    Private _mainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses attach to whatever object this field
    ''' holds, so replacing a control here also moves its event wiring to the new object.
    ''' </summary>
    Friend WithEvents _nextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuCommandItem As System.Windows.Forms.MenuItem
    Friend WithEvents _backgroundPanel As Panel
    Friend WithEvents _batchIdLabel As Label
    Friend WithEvents _commentLabel As Label
    Friend WithEvents _nameLabel As System.Windows.Forms.Label
    Friend WithEvents _valueLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Each measured value is entered as an integer part and a separate decimal part, shown around
    ''' a comma label, rather than as one free-text number; D95 has a single box instead.
    ''' </summary>
    Friend WithEvents _d95TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _d95UnitLabel As System.Windows.Forms.Label
    Friend WithEvents _largestParticleDiameterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _largestParticleDiameterLabel As System.Windows.Forms.Label
    Friend WithEvents _largestParticleDiameterUnitLabel As System.Windows.Forms.Label
    Friend WithEvents _massFractionGt40mmUnitLabel As System.Windows.Forms.Label
    Friend WithEvents _massFractionGt40mmLabel As System.Windows.Forms.Label
    Friend WithEvents _massFractionGt40mmDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _massFractionGt40mmTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _massFractionGt40mmCommaLabel As System.Windows.Forms.Label
    Friend WithEvents _massFractionGt16mmUnitLabel As System.Windows.Forms.Label
    Friend WithEvents _massFractionGt16mmLabel As System.Windows.Forms.Label
    Friend WithEvents _massFractionGt16mmDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _massFractionGt16mmTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _massFractionGt16mmCommaLabel As System.Windows.Forms.Label
    Friend WithEvents _massFractionGt8mmUnitLabel As System.Windows.Forms.Label
    Friend WithEvents _massFractionGt8mmLabel As System.Windows.Forms.Label
    Friend WithEvents _massFractionSieve1mmDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _massFractionSieve1mmTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _massFractionGt8mmCommaLabel As System.Windows.Forms.Label
    Friend WithEvents _compactedSieveSampleVolumeUnitLabel As System.Windows.Forms.Label
    Friend WithEvents _compactedSieveSampleVolumeLabel As System.Windows.Forms.Label
    Friend WithEvents _compactedSieveSampleVolumeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _compactedSieveSampleVolumeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _compactedSieveSampleVolumeCommaLabel As System.Windows.Forms.Label
    Friend WithEvents _sieveSampleMassUnitLabel As System.Windows.Forms.Label
    Friend WithEvents _sieveSampleMassLabel As System.Windows.Forms.Label
    Friend WithEvents _sieveSampleMassDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _sieveSampleMassTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _sieveSampleMassCommaLabel As System.Windows.Forms.Label
    Friend WithEvents _minimumGrainDiameterSieveTestTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _grainCountForSieveTestTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _minimumGrainDiameterSieveTestUnitLabel As System.Windows.Forms.Label
    Friend WithEvents _menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents _saveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _calculateD95Button As System.Windows.Forms.Button
    ''' <summary>
    ''' Windows CE soft input panel, the on-screen keyboard that appears on top of the form.
    ''' </summary>
    Friend WithEvents _localSipInputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents _grainCountSieveTestButton As System.Windows.Forms.Button
    Friend WithEvents _minimumGrainDiameterButton As System.Windows.Forms.Button
    Friend WithEvents _newDrillingButton As System.Windows.Forms.Button
    Friend WithEvents _label1 As Label
    Friend WithEvents _sieveTestTitleLabel As Label
    Friend WithEvents _menuItem2 As MenuItem
    Friend WithEvents _deleteThisSampleMenuItem As MenuItem
    Friend WithEvents _goToDrillingButton As Button
    Friend WithEvents _boringIdComboBox As ComboBox
    Friend WithEvents _boringTextLabel As Label
    Friend WithEvents _boringNameTextLabel As Label
    Friend WithEvents _boringNameLabel As Label
    Friend WithEvents _d95FromPlanButton As Button
    Friend WithEvents _d95Label As Label
    Friend WithEvents _menuItem3 As MenuItem
    Friend WithEvents _viewSampleNamePlanMenuItem As MenuItem
    Friend WithEvents _grainCountSieveTestUnitLabel As Label
    Friend WithEvents _linkBatchesMenuItem As MenuItem
    Friend WithEvents _sieve1DiameterTextBox As TextBox
    Friend WithEvents _label2 As Label
    Friend WithEvents _label3 As Label
    Friend WithEvents _label4 As Label

    ''' <summary>
    ''' Public and created by its initializer, so it is not Nothing when the form is constructed,
    ''' and another form can replace it before showing this one.
    ''' </summary>
    Public curProject As New B2B6DataProject
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch
    ''' <summary>
    ''' VB runs these field initializers before the body of New, so all data objects exist before
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Private _batchPlan As New B2B6DataProjectSIKB1000BatchPlan

    Private _batchForm As New B2B6DataProjectSIKB1000BatchForm
    Private _sieveTest As New B2B6DataProjectSIKB1000BatchFormSieveTest
    Private _batchDrilling As New B2B6DataProjectSIKB1000BatchFormBatchDrilling

    ''' <summary>
    ''' Starts as True instead of the Boolean default of False.
    ''' </summary>
    Private _isInitialized As Boolean = True
    ''' <summary>
    ''' Starts at 0, the index of the first item in a list control.
    ''' </summary>
    Private _savedSelectedIndex As Integer
    ''' <summary>
    ''' Starts as True, like _isInitialized.
    ''' </summary>
    Private _isLoaded As Boolean = True
    ''' <summary>
    ''' Starts as Nothing until it is assigned.
    ''' </summary>
    Private _batchName As String
    Private _cachedSampleName As String

    ''' <summary>
    ''' Builds all the controls and menus through InitializeComponent; the data objects already
    ''' exist from their field initializers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Tells the debugger to step over this method instead of stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call; on the finalizer path other managed
        ' objects may already be gone, so the container is left alone.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Always calls the base Form, which releases the window handle and the controls it holds,
        ' whether or not the container was disposed.
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
