Namespace EvraNo
    <Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class AsbestosInspectionForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The container is disposed only in Dispose, and only when disposing is True and the field
        ''' is not Nothing; components that need disposal with the form must be added to it.
        ''' </summary>
        Private _components As System.ComponentModel.IContainer
        Private _mainMenu As System.Windows.Forms.MainMenu
        ''' <summary>
        ''' Friend WithEvents fields let handlers bind through Handles clauses; assigning a new
        ''' control to such a field moves those handlers to the new instance.
        ''' </summary>
        Friend WithEvents _inspectieDetailsMenuItem As System.Windows.Forms.MenuItem
        Friend WithEvents _backgroundPanel As System.Windows.Forms.Panel
        Friend WithEvents _menuMenuItem As System.Windows.Forms.MenuItem
        ''' <summary>
        ''' Four tab pages, each with its own background panel, hang off this control.
        ''' </summary>
        Friend WithEvents _mainTabControl As System.Windows.Forms.TabControl
        Friend WithEvents _firstTabPage As System.Windows.Forms.TabPage
        Friend WithEvents _firstTabContentPanel As System.Windows.Forms.Panel
        Friend WithEvents _secondContentPanel As System.Windows.Forms.Panel
        Friend WithEvents _firstTabBackgroundPanel As System.Windows.Forms.Panel
        Friend WithEvents _secondTabPage As System.Windows.Forms.TabPage
        Friend WithEvents _secondTabBackgroundPanel As System.Windows.Forms.Panel
        Friend WithEvents _thirdTabPage As System.Windows.Forms.TabPage
        Friend WithEvents _thirdTabBackgroundPanel As System.Windows.Forms.Panel
        Friend WithEvents _fourthTabPage As System.Windows.Forms.TabPage
        Friend WithEvents _fourthTabBackgroundPanel As System.Windows.Forms.Panel
        ''' <summary>
        ''' The Windows CE soft input panel is declared WithEvents so the form can react to the
        ''' on-screen keyboard, which covers part of the small screen when shown.
        ''' </summary>
        Friend WithEvents _softInputPanel As Microsoft.WindowsCE.Forms.InputPanel
        Friend WithEvents _inspectionIdComboBox As System.Windows.Forms.ComboBox
        Friend WithEvents _nameTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _label13 As System.Windows.Forms.Label
        Friend WithEvents _headerLabel As System.Windows.Forms.Label
        Friend WithEvents _removeTab1Button As System.Windows.Forms.Button
        Friend WithEvents _newSpaceButton As System.Windows.Forms.Button
        Friend WithEvents _spaceMiscItemsListBox As System.Windows.Forms.ListBox
        Friend WithEvents _label5 As System.Windows.Forms.Label
        Friend WithEvents _floorTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _spaceNameTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _label2 As System.Windows.Forms.Label
        Friend WithEvents _label3 As System.Windows.Forms.Label
        ''' <summary>
        ''' Several inputs come in ComboBox and TextBox pairs with matching names (space type,
        ''' confirmation, quantity unit, material, space detail, unit per piece); a change to one
        ''' half should be checked against its partner.
        ''' </summary>
        Friend WithEvents _spaceTypeComboBox As System.Windows.Forms.ComboBox
        Friend WithEvents _label4 As System.Windows.Forms.Label
        Friend WithEvents _spaceTypeTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _label6 As System.Windows.Forms.Label
        Friend WithEvents _confirmationComboBox As System.Windows.Forms.ComboBox
        Friend WithEvents _materialKindComboBox As System.Windows.Forms.ComboBox
        Friend WithEvents _confirmationTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _label29 As System.Windows.Forms.Label
        Friend WithEvents _label30 As System.Windows.Forms.Label
        Friend WithEvents _barcodeCountsListBox As System.Windows.Forms.ListBox
        Friend WithEvents _label7 As System.Windows.Forms.Label
        Friend WithEvents _saveButton As System.Windows.Forms.Button
        Friend WithEvents _label8 As System.Windows.Forms.Label
        Friend WithEvents _label9 As System.Windows.Forms.Label
        Friend WithEvents _tab3NameLabel As System.Windows.Forms.Label
        Friend WithEvents _label10 As System.Windows.Forms.Label
        Friend WithEvents _tab3BoreholeIdLabel As System.Windows.Forms.Label
        Friend WithEvents _label14 As System.Windows.Forms.Label
        Friend WithEvents _measureMethodComboBox As System.Windows.Forms.ComboBox
        Friend WithEvents _afmetingPerStukTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _afmetingPerStukEenheidTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _afmetingPerStukEenheidComboBox As System.Windows.Forms.ComboBox
        Friend WithEvents _explanationTextBox As System.Windows.Forms.TextBox
        Friend WithEvents _showMaterialDetailsCheckBox As System.Windows.Forms.CheckBox
        Friend WithEvents _label11 As System.Windows.Forms.Label
        Friend WithEvents _label51 As System.Windows.Forms.Label
        Friend WithEvents _label12 As System.Windows.Forms.Label
        Friend WithEvents _tab1TextLabel As System.Windows.Forms.Label

    #Region "1 Allround declarations & structures"
        ''' <summary>
        ''' Public and created at construction, so callers outside the form can read or replace the
        ''' project, and it is never Nothing unless they assign Nothing.
        ''' </summary>
        Public curProject As New B2B6DataProject

        ''' <summary>
        ''' These working objects start as empty instances, not Nothing, so code can read their
        ''' members before the user picks anything; field initializers run before the constructor
        ''' body, hence before InitializeComponent.
        ''' </summary>
        Private _currentInspection As New B2B6DataProjectSC540AsbestosInspection
        Private _currentSpace As New B2B6DataProjectSC540AsbestosInspectionSpace
        Private _selectedMaterial As New B2B6DataProjectSC540AsbestosInspectionSpaceMaterial
        Private _selectedSample As New B2B6DataProjectSC540AsbestosInspectionSpaceMaterialBarcodeSample

        ''' <summary>
        ''' Both flags start True, not at the Boolean default of False, so any logic that tests them
        ''' sees True until something clears it.
        ''' </summary>
        Private _duplicateWarned As Boolean = True
        Private _isEditing As Boolean = True

        ''' <summary>
        ''' Unlike the controls above this field is not WithEvents, so no Handles clause can bind to
        ''' it; handlers need AddHandler.
        ''' </summary>
        Private _extraMenuItem As System.Windows.Forms.MenuItem
        ''' <summary>
        ''' Both counters start at the Integer default of 0.
        ''' </summary>
        Private _inspectionIndex As Integer
        Private _barcodeCount As Integer
        ''' <summary>
        ''' Starts at 0, the same index a new TabControl selects first.
        ''' </summary>
        Private _activeTabIndex As Integer = 0
    #End Region

        ''' <summary>
        ''' Every control field is Nothing until InitializeComponent has run, so no code may touch
        ''' them before this call.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' When called from the finalizer path, disposing is False and other managed objects
            ' may already be finalized, so the components are left alone then.
            If disposing Then
                ' The check guards against a form whose container was never created.
                If Not (_components Is Nothing) Then
                    _components.Dispose()
                End If
            End If
            ' The base call runs on both paths, so the form's own resources are released even when
            ' the components are skipped.
            MyBase.Dispose(disposing)
        End Sub

    End Class
End Namespace
