Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SmartFieldForm4
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring each control WithEvents lets handlers attach through Handles clauses, and
    ''' assigning a new control to one of these fields moves those bindings to it. Friend scope
    ''' makes every control reachable from any code in the same assembly, not only from this form.
    ''' </summary>
    Friend WithEvents _backgroundPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' The asbest checkbox stands alone, unlike the material rows below, which each have a group of
    ''' six suffixed boxes.
    ''' </summary>
    Friend WithEvents _asbestCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _label29 As System.Windows.Forms.Label
    Friend WithEvents _label28 As System.Windows.Forms.Label
    Friend WithEvents _label22 As System.Windows.Forms.Label
    Friend WithEvents _label23 As System.Windows.Forms.Label
    Friend WithEvents _label24 As System.Windows.Forms.Label
    Friend WithEvents _label25 As System.Windows.Forms.Label
    Friend WithEvents _label20 As System.Windows.Forms.Label
    Friend WithEvents _label19 As System.Windows.Forms.Label
    Friend WithEvents _label18 As System.Windows.Forms.Label
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _label13 As System.Windows.Forms.Label
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _label16 As System.Windows.Forms.Label
    Friend WithEvents _label17 As System.Windows.Forms.Label
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents _mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents _nextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _backMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _depthRangeLabel As System.Windows.Forms.Label
    Friend WithEvents _label15 As System.Windows.Forms.Label
    Friend WithEvents _layerNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _boreholeNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each checkbox row joins a prefix with the suffixes B, L, U, S, M and Z, and every row
    ''' declared here has all six. Declaration order inside a row is not fixed, and the deviation2
    ''' and peat rows are split across the list, so code that walks these fields should match them
    ''' by name rather than by position.
    ''' </summary>
    Friend WithEvents _deviation2BCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation2UCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation2MCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _divisionWasteBCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _divisionWasteLCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _divisionWasteUCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _divisionWasteSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _divisionWasteMCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _divisionWasteZCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation1BCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation1LCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation1UCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation1SCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation1MCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation1ZCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _plasticBCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _plasticLCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _plasticUCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _plasticSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _plasticMCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _plasticZCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _slakkenBCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _slakkenLCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _slakkenUCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _slakkenSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _slakkenMCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _slakkenZCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _houtskoolBCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _houtskoolLCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _houtskoolUCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _houtskoolSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _houtskoolMCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _houtskoolZCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _metalBCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _metalLCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _metalUCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _metalSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _metalMCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _metalZCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _woodBCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _woodLCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _woodUCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _woodSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _woodMCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _woodZCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _coalAshBCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _coalAshLCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _coalAshUCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _coalAshSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _coalAshMCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _coalAshZCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _peatBCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _peatLCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _peatSCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _peatUCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation2LCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _peatMCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _peatZCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation2ZCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation2SCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents _saveFileMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The three numbered deviation rows each pair their six checkboxes with one combo box and one
    ''' text box that share the row's number.
    ''' </summary>
    Friend WithEvents _deviation3BCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation3LCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation3UCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation3SCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation3MCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deviation3ZCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The combo boxes and text boxes are declared out of numeric order (3, 2, 1 and 2, 3, 1), so
    ''' any pairing with a deviation row must go by the digit in the name.
    ''' </summary>
    Friend WithEvents _deviation3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _deviation2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _deviation1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _deviation2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _deviation3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _deviation1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _textBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' curProject has no initializer, so it stays Nothing after construction until something
    ''' outside this form assigns it, and any use before then meets a null reference.
    ''' </summary>
    Public curProject As B2B6DataProject

    ''' <summary>
    ''' The New initializers on curDrilling and curDrillingLevel run right after MyBase.New and
    ''' before InitializeComponent. Each form instance therefore starts with its own fresh objects,
    ''' and assigning these public fields from outside replaces them rather than filling them.
    ''' </summary>
    Public curDrilling As New B2B6DataProjectSIKB2000Drilling
    Public curDrillingLevel As New B2B6DataProjectSIKB2000DrillingDrillingLevel
    ''' <summary>
    ''' A Visual Basic array bound gives the highest index, not the count, so this array has 78
    ''' slots, indices 0 through 77. Every slot is Nothing until code stores a checkbox in it.
    ''' </summary>
    Private _checkBoxes(77) As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The flag is True from the moment the form is constructed, so any check of it sees True until
    ''' code sets it to False.
    ''' </summary>
    Private _isAdjustingWidth As Boolean = True

    ''' <summary>
    ''' Field initializers run between MyBase.New and InitializeComponent. Because of that order,
    ''' the data objects exist before any control is created, and the controls exist before the
    ''' constructor returns.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly. It is False when called from
        ' the finalizer, where other managed objects may already have been finalized, so the
        ' component container is touched only in the first case.
        If disposing Then
            ' The Nothing check lets disposal go ahead even when no component container was ever
            ' assigned.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own resources are released whether or
        ' not the component container was disposed.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
