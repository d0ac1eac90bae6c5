Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DrillingForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Set as the form's Menu, with exactly two top-level entries: "Volgende" and the "Menu"
    ''' submenu that holds all other commands.
    ''' </summary>
    Private _mainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Spans x 60 to 168 at y 29, the same strip as the Grind, Veen, Klei and Silt headers it sits
    ''' beside.
    ''' </summary>
    Friend WithEvents _groundCodeLabel As System.Windows.Forms.Label
    Friend WithEvents _drillingSummaryMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemDiverseSettings As System.Windows.Forms.MenuItem
    Friend WithEvents _copyDrillingMenuItem As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' These public fields start as fresh instances or zero, so they are never Nothing unless code
    ''' replaces them.
    ''' </summary>
    Public curProject As B2B6DataProject = New B2B6DataProject
    Public intcboBoringIndex As Integer = 0
    Public intCallingTool As Integer = 0
    Public curPartijkeuring As B2B6DataProjectSIKB1000Batch = New B2B6DataProjectSIKB1000Batch
    Public blnBoringnaamIsValidated As Boolean = False

    ''' <summary>
    ''' Private working copies of the drilling and layer, each created empty at construction.
    ''' </summary>
    Private _currentDrilling As B2B6DataProjectSIKB2000Drilling = New B2B6DataProjectSIKB2000Drilling
    Private _currentLevel As B2B6DataProjectSIKB2000DrillingDrillingLevel = New B2B6DataProjectSIKB2000DrillingDrillingLevel

    Private _isReady As Boolean = True
    Private _activeIndex As Integer
    ''' <summary>
    ''' VB array bounds give the upper index, so each of these arrays starts with one slot at index
    ''' 0.
    ''' </summary>
    Private _comboChanged() As Boolean = New Boolean(0) {}

    ''' <summary>
    ''' Each control array is paired with a WithEvents temp field of the same control type below it.
    ''' </summary>
    Private _textBoxes() As System.Windows.Forms.TextBox = New System.Windows.Forms.TextBox(0) {}

    Private _comboBoxes() As System.Windows.Forms.ComboBox = New System.Windows.Forms.ComboBox(0) {}

    Private _checkBoxes() As System.Windows.Forms.CheckBox = New System.Windows.Forms.CheckBox(0) {}

    Private _levelButtons() As System.Windows.Forms.Button = New System.Windows.Forms.Button(0) {}

    ''' <summary>
    ''' The names the code uses for the controls InitializeComponent creates: the drilling list, the
    ''' drilling name, the two panels, the two buttons, the two top-level menu items and the soft
    ''' keyboard.
    ''' </summary>
    Friend Function ChoiceBox() As ComboBox
        Return _comboDrillingId
    End Function
    Friend Function DrillingNameTextBox() As TextBox
        Return _textName
    End Function
    Friend Function MainPanel() As Panel
        Return _panelBackground
    End Function
    Friend Function FooterPanel() As Panel
        Return _panelLayers
    End Function
    Friend Function BoringDetailsButton() As Button
        Return _buttonBoringDetails
    End Function
    Friend Function NewLayerButton() As Button
        Return _buttonNewLayer
    End Function
    Friend Function NextMenuItem() As MenuItem
        Return _menuItemNext
    End Function
    Friend Function CommandsMenuItem() As MenuItem
        Return _menuItemOne
    End Function
    Friend Function SoftInputPanel() As Microsoft.WindowsCE.Forms.InputPanel
        Return _inputPanel
    End Function

    ''' <summary>
    ''' Names used by the arrow-key handler that belong to no control of this form: they stay
    ''' unnamed, so its special cases never match and Navigate moves the focus.
    ''' </summary>
    Private txtDerajat, txtDegree, txtSudut, cbDerajat, DepthTextBox, LevelTextBox, LevelComboBox As New Control

    ''' <summary>
    ''' Key selectors for Max over the drillings and the drilling levels: each returns the ID.
    ''' </summary>
    Private Function GetDrillingId(ByVal drilling As B2B6DataProjectSIKB2000Drilling) As Integer
        Return drilling.ID
    End Function
    Private Function GetDrillingLevelId(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As Integer
        Return level.ID
    End Function
    Private Function GetDrillingLevelKey(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As Integer
        Return level.ID
    End Function
    Private Function GetDrillingLevelCode(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As Integer
        Return level.ID
    End Function
    Private Function GetDrillingLevelRef(ByVal level As B2B6DataProjectSIKB2000DrillingDrillingLevel) As Integer
        Return level.ID
    End Function

    ''' <summary>
    ''' Builds every control and the menu tree through InitializeComponent, which also sets
    ''' KeyPreview so the form sees key presses before the focused control does, and scales layout
    ''' by DPI from a 96 DPI design. The name box's list handler is attached after it, so the
    ''' designer's text for the box does not reach the still empty drilling list.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler _textName.TextChanged, AddressOf OnDrillingComboBoxTextChanged
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the container only on an explicit dispose, not from finalization, because other
        ' managed objects may already be gone then.
        If disposing Then
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' Always runs, whatever the value of disposing, so the base form frees its own handles.
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me._mainMenu = New System.Windows.Forms.MainMenu()
        Me._menuItemNext = New System.Windows.Forms.MenuItem()
        Me._menuItemOne = New System.Windows.Forms.MenuItem()
        Me._menuItemMenu = New System.Windows.Forms.MenuItem()
        Me._menuItemNewBoring = New System.Windows.Forms.MenuItem()
        Me._menuItemCopyBoring = New System.Windows.Forms.MenuItem()
        Me._copyDrillingMenuItem = New System.Windows.Forms.MenuItem()
        Me._menuItemDeleteBoring = New System.Windows.Forms.MenuItem()
        Me._drillingSummaryMenuItem = New System.Windows.Forms.MenuItem()
        Me._menuItemDiverseSettings = New System.Windows.Forms.MenuItem()
        Me._menuItemFour = New System.Windows.Forms.MenuItem()
        Me._menuItemInsertLayer = New System.Windows.Forms.MenuItem()
        Me._menuItemCopyBottomLayer = New System.Windows.Forms.MenuItem()
        Me._menuItemDeleteLayer = New System.Windows.Forms.MenuItem()
        Me._menuItemDeleteBottomLayer = New System.Windows.Forms.MenuItem()
        Me._menuItemThree = New System.Windows.Forms.MenuItem()
        Me._groundCodeMenuItem = New System.Windows.Forms.MenuItem()
        Me._menuItemTwo = New System.Windows.Forms.MenuItem()
        Me._menuItemSaveFile = New System.Windows.Forms.MenuItem()
        Me._buttonBoringDetails = New System.Windows.Forms.Button()
        Me._labelGrind = New System.Windows.Forms.Label()
        Me._labelVeen = New System.Windows.Forms.Label()
        Me._labelKlei = New System.Windows.Forms.Label()
        Me._labelSilt = New System.Windows.Forms.Label()
        Me._panelBackground = New System.Windows.Forms.Panel()
        Me._panelLayers = New System.Windows.Forms.Panel()
        Me._groundCodeLabel = New System.Windows.Forms.Label()
        Me._buttonNewLayer = New System.Windows.Forms.Button()
        Me._comboDrillingId = New System.Windows.Forms.ComboBox()
        Me._textName = New System.Windows.Forms.TextBox()
        Me._labelOne = New System.Windows.Forms.Label()
        Me._labelThirteen = New System.Windows.Forms.Label()
        Me._labelEleven = New System.Windows.Forms.Label()
        Me._labelTwo = New System.Windows.Forms.Label()
        Me._labelTwelve = New System.Windows.Forms.Label()
        Me._labelFourteen = New System.Windows.Forms.Label()
        Me._labelTen = New System.Windows.Forms.Label()
        Me._inputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me._panelBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me._menuItemNext)
        Me._mainMenu.MenuItems.Add(Me._menuItemOne)
        '
        '_menuItemNext
        '
        Me._menuItemNext.Text = "Volgende"
        '
        '_menuItemOne
        '
        Me._menuItemOne.MenuItems.Add(Me._menuItemMenu)
        Me._menuItemOne.MenuItems.Add(Me._menuItemFour)
        Me._menuItemOne.MenuItems.Add(Me._menuItemThree)
        Me._menuItemOne.MenuItems.Add(Me._menuItemTwo)
        Me._menuItemOne.Text = "Menu"
        '
        '_menuItemMenu
        '
        Me._menuItemMenu.MenuItems.Add(Me._menuItemNewBoring)
        Me._menuItemMenu.MenuItems.Add(Me._menuItemCopyBoring)
        Me._menuItemMenu.MenuItems.Add(Me._copyDrillingMenuItem)
        Me._menuItemMenu.MenuItems.Add(Me._menuItemDeleteBoring)
        Me._menuItemMenu.MenuItems.Add(Me._drillingSummaryMenuItem)
        Me._menuItemMenu.MenuItems.Add(Me._menuItemDiverseSettings)
        Me._menuItemMenu.Text = "Boorstaat"
        '
        '_menuItemNewBoring
        '
        Me._menuItemNewBoring.Text = "Nieuwe boorstaat"
        '
        '_menuItemCopyBoring
        '
        Me._menuItemCopyBoring.Text = "Kopieer deze boorstaat"
        '
        '_copyDrillingMenuItem
        '
        Me._copyDrillingMenuItem.Text = "Kopieer deze boorstaat 9x"
        '
        '_menuItemDeleteBoring
        '
        Me._menuItemDeleteBoring.Text = "Verwijder deze boorstaat"
        '
        '_drillingSummaryMenuItem
        '
        Me._drillingSummaryMenuItem.Text = "Boorstaten samenvatting"
        '
        '_menuItemDiverseSettings
        '
        Me._menuItemDiverseSettings.Text = "Diverse boorstaatsettings"
        '
        '_menuItemFour
        '
        Me._menuItemFour.MenuItems.Add(Me._menuItemInsertLayer)
        Me._menuItemFour.MenuItems.Add(Me._menuItemCopyBottomLayer)
        Me._menuItemFour.MenuItems.Add(Me._menuItemDeleteLayer)
        Me._menuItemFour.MenuItems.Add(Me._menuItemDeleteBottomLayer)
        Me._menuItemFour.Text = "Verwijder"
        '
        '_menuItemInsertLayer
        '
        Me._menuItemInsertLayer.Text = "Voeg laag in boven"
        '
        '_menuItemCopyBottomLayer
        '
        Me._menuItemCopyBottomLayer.Text = "Kopieer laatste laag"
        '
        '_menuItemDeleteLayer
        '
        Me._menuItemDeleteLayer.Text = "Verwijder deze laag"
        '
        '_menuItemDeleteBottomLayer
        '
        Me._menuItemDeleteBottomLayer.Text = "Verwijder laatste laag"
        '
        '_menuItemThree
        '
        Me._menuItemThree.MenuItems.Add(Me._groundCodeMenuItem)
        Me._menuItemThree.Text = "Instellingen"
        '
        '_groundCodeMenuItem
        '
        Me._groundCodeMenuItem.Text = "Gebruik NEN-grondcode"
        '
        '_menuItemTwo
        '
        Me._menuItemTwo.MenuItems.Add(Me._menuItemSaveFile)
        Me._menuItemTwo.Text = "Extra"
        '
        '_menuItemSaveFile
        '
        Me._menuItemSaveFile.Text = "Bestand opslaan"
        '
        '_buttonBoringDetails
        '
        Me._buttonBoringDetails.Location = New System.Drawing.Point(3, 245)
        Me._buttonBoringDetails.Name = "cmdBoringDetails"
        Me._buttonBoringDetails.Size = New System.Drawing.Size(117, 20)
        Me._buttonBoringDetails.TabIndex = 3
        Me._buttonBoringDetails.Text = "Boringdetails"
        '
        '_labelGrind
        '
        Me._labelGrind.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me._labelGrind.Location = New System.Drawing.Point(58, 29)
        Me._labelGrind.Name = "lblGrind"
        Me._labelGrind.Size = New System.Drawing.Size(30, 21)
        Me._labelGrind.Text = "Grind"
        Me._labelGrind.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_labelVeen
        '
        Me._labelVeen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me._labelVeen.Location = New System.Drawing.Point(88, 29)
        Me._labelVeen.Name = "lblVeen"
        Me._labelVeen.Size = New System.Drawing.Size(30, 21)
        Me._labelVeen.Text = "Veen"
        Me._labelVeen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_labelKlei
        '
        Me._labelKlei.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me._labelKlei.Location = New System.Drawing.Point(117, 29)
        Me._labelKlei.Name = "lblKlei"
        Me._labelKlei.Size = New System.Drawing.Size(30, 21)
        Me._labelKlei.Text = "Klei"
        Me._labelKlei.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_labelSilt
        '
        Me._labelSilt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me._labelSilt.Location = New System.Drawing.Point(148, 29)
        Me._labelSilt.Name = "lblSilt"
        Me._labelSilt.Size = New System.Drawing.Size(30, 21)
        Me._labelSilt.Text = "Silt"
        Me._labelSilt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_panelBackground
        '
        Me._panelBackground.Controls.Add(Me._panelLayers)
        Me._panelBackground.Controls.Add(Me._groundCodeLabel)
        Me._panelBackground.Controls.Add(Me._buttonBoringDetails)
        Me._panelBackground.Controls.Add(Me._buttonNewLayer)
        Me._panelBackground.Controls.Add(Me._comboDrillingId)
        Me._panelBackground.Controls.Add(Me._textName)
        Me._panelBackground.Controls.Add(Me._labelOne)
        Me._panelBackground.Controls.Add(Me._labelSilt)
        Me._panelBackground.Controls.Add(Me._labelKlei)
        Me._panelBackground.Controls.Add(Me._labelVeen)
        Me._panelBackground.Controls.Add(Me._labelGrind)
        Me._panelBackground.Controls.Add(Me._labelThirteen)
        Me._panelBackground.Controls.Add(Me._labelEleven)
        Me._panelBackground.Controls.Add(Me._labelTwo)
        Me._panelBackground.Controls.Add(Me._labelTwelve)
        Me._panelBackground.Controls.Add(Me._labelFourteen)
        Me._panelBackground.Controls.Add(Me._labelTen)
        Me._panelBackground.Location = New System.Drawing.Point(0, 0)
        Me._panelBackground.Name = "pnlAchtergrond"
        Me._panelBackground.Size = New System.Drawing.Size(240, 268)
        '
        '_panelLayers
        '
        Me._panelLayers.AutoScroll = True
        Me._panelLayers.Location = New System.Drawing.Point(0, 42)
        Me._panelLayers.Name = "pnlLagen"
        Me._panelLayers.Size = New System.Drawing.Size(240, 197)
        '
        '_groundCodeLabel
        '
        Me._groundCodeLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me._groundCodeLabel.Location = New System.Drawing.Point(60, 29)
        Me._groundCodeLabel.Name = "lblNenGrondcode"
        Me._groundCodeLabel.Size = New System.Drawing.Size(108, 21)
        Me._groundCodeLabel.Text = "NEN-grondcode"
        '
        '_buttonNewLayer
        '
        Me._buttonNewLayer.Location = New System.Drawing.Point(128, 245)
        Me._buttonNewLayer.Name = "cmdNieuweLaag"
        Me._buttonNewLayer.Size = New System.Drawing.Size(108, 20)
        Me._buttonNewLayer.TabIndex = 4
        Me._buttonNewLayer.Text = "Nieuwe laag"
        '
        '_comboDrillingId
        '
        Me._comboDrillingId.Location = New System.Drawing.Point(18, 2)
        Me._comboDrillingId.Name = "cboDrillingID"
        Me._comboDrillingId.Size = New System.Drawing.Size(93, 22)
        Me._comboDrillingId.TabIndex = 1
        '
        '_textName
        '
        Me._textName.Location = New System.Drawing.Point(154, 2)
        Me._textName.MaxLength = 100
        Me._textName.Name = "txtNaam"
        Me._textName.Size = New System.Drawing.Size(82, 21)
        Me._textName.TabIndex = 2
        Me._textName.Text = "15.1"
        '
        '_labelOne
        '
        Me._labelOne.Location = New System.Drawing.Point(114, 4)
        Me._labelOne.Name = "Label1"
        Me._labelOne.Size = New System.Drawing.Size(49, 21)
        Me._labelOne.Text = "naam:"
        '
        '_labelThirteen
        '
        Me._labelThirteen.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me._labelThirteen.Location = New System.Drawing.Point(-1, 30)
        Me._labelThirteen.Name = "Label13"
        Me._labelThirteen.Size = New System.Drawing.Size(31, 21)
        Me._labelThirteen.Text = "Van"
        Me._labelThirteen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_labelEleven
        '
        Me._labelEleven.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me._labelEleven.Location = New System.Drawing.Point(25, 30)
        Me._labelEleven.Name = "Label11"
        Me._labelEleven.Size = New System.Drawing.Size(31, 21)
        Me._labelEleven.Text = "tot"
        Me._labelEleven.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_labelTwo
        '
        Me._labelTwo.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me._labelTwo.Location = New System.Drawing.Point(2, 20)
        Me._labelTwo.Name = "Label2"
        Me._labelTwo.Size = New System.Drawing.Size(49, 21)
        Me._labelTwo.Text = "Instappen"
        Me._labelTwo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_labelTwelve
        '
        Me._labelTwelve.Location = New System.Drawing.Point(3, 3)
        Me._labelTwelve.Name = "Label12"
        Me._labelTwelve.Size = New System.Drawing.Size(61, 21)
        Me._labelTwelve.Text = "Boorstaat:"
        '
        '_labelFourteen
        '
        Me._labelFourteen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me._labelFourteen.Location = New System.Drawing.Point(209, 29)
        Me._labelFourteen.Name = "Label14"
        Me._labelFourteen.Size = New System.Drawing.Size(27, 21)
        Me._labelFourteen.Text = "mv -"
        Me._labelFourteen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_labelTen
        '
        Me._labelTen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me._labelTen.Location = New System.Drawing.Point(180, 29)
        Me._labelTen.Name = "Label10"
        Me._labelTen.Size = New System.Drawing.Size(33, 21)
        Me._labelTen.Text = "tot mv"
        '
        'DrillingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me._panelBackground)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "frm3"
        Me.Text = "Boorstaat"
        Me._panelBackground.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
