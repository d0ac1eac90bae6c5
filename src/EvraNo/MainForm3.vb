Imports GpsToolsNET
Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<ComClass()> _
Partial Public Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the form's components and may stay Nothing; Dispose checks for that before releasing
    ''' it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer


    ''' <summary>
    ''' The field is created with New, so it is never Nothing when the form starts. Callers that set
    ''' it to another project replace this empty instance.
    ''' </summary>
    Public curProject As New B2B6DataProject ' de meetplan die geladen is
    Public intcboWaterpasStaatIndex As Integer = 0 'geeft de huidige keuzepunt in cboWaterpasStaatID weer
    Public blnWaterpasStaatNaamIsValidated As Boolean = True 'geeft aan of de waterpasstaatnaam voldoet aan de validatieregels
    Public intCallingTool As Integer = 10 ' intCallingTool = te gebruiken tool: 10 = Gewoon Inmeten, 20 = Controlewaterpassing volgens KB1000-10
    ''' <summary>
    ''' Like curProject, this starts as an empty instance, so code can read it before a real batch
    ''' is given.
    ''' </summary>
    Public curPartijkeuring As New B2B6DataProjectSIKB1000Batch ' de huidige partijkeuring
    ''' <summary>
    ''' The field is private and built empty, so it is only set from inside this class.
    ''' </summary>
    Dim _heightReferencePoint As New B2B6DataHeightReferencePoint ' de huidig gebruikte referentiepunt
    Dim _levelList As New B2B6DataProjectLevelList ' de huidige waterpasstaat

    Dim _levelListIndividualMeasuring As New B2B6DataProjectLevelListIndividualMeasuring 'de huidig ingevulde waterpassing
    ''' <summary>
    ''' This flag starts True.
    ''' </summary>
    Dim _isReady As Boolean = True
    ''' <summary>
    ''' The field has no initializer, so it starts at the Integer default of 0, the same as a
    ''' first-item index.
    ''' </summary>
    Dim SelectedComboIndex As Integer
    ''' <summary>
    ''' VB array bounds give the upper index, so (0) creates one element and not an empty array:
    ''' _heightValues.Length is 1 at start. Growing it needs ReDim, and ReDim Preserve keeps the
    ''' existing values.
    ''' </summary>
    Dim _heightValues(0) As Double
    ''' <summary>
    ''' This is also one element long at start, so it has the same length as _heightValues.
    ''' </summary>
    Dim _heightLabels(0) As String
    ''' <summary>
    ''' This is also one element long at start.
    ''' </summary>
    Dim _computedValues(0) As Double
    ''' <summary>
    ''' The index is explicitly 0 at start.
    ''' </summary>
    Dim NextCheckedIndex As Integer = 0

    ''' <summary>
    ''' VB runs the field initializers above before this body, so the New instances already exist
    ''' when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned managed objects are released only on an explicit Dispose. When disposing is False,
        ' the call comes from finalization, and those objects must not be touched.
        If disposing Then
            ' This guard avoids a NullReferenceException when no container was ever assigned.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base Form is disposed on both paths, so its own resources are released whether
        ' disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Accessors for the controls InitializeComponent (MainForm3.Layout.vb) creates; the code in
    ''' the other partial files reaches those controls through them.
    ''' </summary>
    Friend Function GetForesightCheckBox() As System.Windows.Forms.CheckBox
        Return ForesightCheckBox
    End Function
    Friend Function GetNorthUpDecTextBox() As System.Windows.Forms.TextBox
        Return NorthUpDecTextBox
    End Function
    Friend Function GetBatchLabel() As System.Windows.Forms.Label
        Return BatchLabel
    End Function
    Friend Function GetAngleTextBox() As System.Windows.Forms.TextBox
        Return AngleTextBox
    End Function
    Friend Function GetCommentTextBox() As System.Windows.Forms.TextBox
        Return CommentTextBox
    End Function
    Friend Function GetCountLabel() As System.Windows.Forms.Label
        Return CountLabel
    End Function
    Friend Function GetAngleDecTextBox() As System.Windows.Forms.TextBox
        Return AngleDecTextBox
    End Function
    Friend Function GetDistanceLabel() As System.Windows.Forms.Label
        Return DistanceLabel
    End Function
    Friend Function GetEditMenu() As System.Windows.Forms.MenuItem
        Return EditMenu
    End Function
    Friend Function GetFileMenu() As System.Windows.Forms.MenuItem
        Return FileMenu
    End Function
    Friend Function GetItemSelector() As System.Windows.Forms.ComboBox
        Return ItemSelector
    End Function
    Friend Function GetKeyboardPanel() As Microsoft.WindowsCE.Forms.InputPanel
        Return KeyboardPanel
    End Function
    Friend Function GetLowerThreadTextBox() As System.Windows.Forms.TextBox
        Return LowerThreadTextBox
    End Function
    Friend Function GetMainPanel() As System.Windows.Forms.Panel
        Return MainPanel
    End Function
    Friend Function GetMenuBar() As System.Windows.Forms.MainMenu
        Return MenuBar
    End Function
    Friend Function GetNorthUpTextBox() As System.Windows.Forms.TextBox
        Return NorthUpTextBox
    End Function
    Friend Function GetNoteLabel() As System.Windows.Forms.Label
        Return NoteLabel
    End Function
    Friend Function GetPriceLabel() As System.Windows.Forms.Label
        Return PriceLabel
    End Function
    Friend Function GetUpperThreadTextBox() As System.Windows.Forms.TextBox
        Return UpperThreadTextBox
    End Function
    Friend Function GetQuantityLabel() As System.Windows.Forms.Label
        Return QuantityLabel
    End Function
    Friend Function GetSideSightCheckBox() As System.Windows.Forms.CheckBox
        Return SideSightCheckBox
    End Function
    Friend Function GetResultComboBox() As System.Windows.Forms.ComboBox
        Return ResultComboBox
    End Function
    Friend Function GetResultList() As System.Windows.Forms.ListBox
        Return ResultList
    End Function
    Friend Function GetDegreesGonsButton() As System.Windows.Forms.Button
        Return DegreesGonsButton
    End Function
    Friend Function GetSearchBox() As System.Windows.Forms.TextBox
        Return SearchBox
    End Function
    Friend Function GetStaatComboBox() As System.Windows.Forms.ComboBox
        Return StaatComboBox
    End Function
    Friend Function GetTotalLabel() As System.Windows.Forms.Label
        Return TotalLabel
    End Function
    Friend Function GetUnitComboBox() As System.Windows.Forms.ComboBox
        Return UnitComboBox
    End Function
    Friend Function GetUnitLabel2() As System.Windows.Forms.Label
        Return UnitLabel2
    End Function
    Friend Function GetBacksightCheckBox() As System.Windows.Forms.CheckBox
        Return BacksightCheckBox
    End Function

End Class
End Namespace
