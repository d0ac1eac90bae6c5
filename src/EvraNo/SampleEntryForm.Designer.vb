Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SampleEntryForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BackgroundPanel = New System.Windows.Forms.Panel()
        Me.ClosedCheck = New System.Windows.Forms.CheckBox()
        Me.DrillingSystemTextBox = New System.Windows.Forms.TextBox()
        Me.DrillingSystemComboBox = New System.Windows.Forms.ComboBox()
        Me.DrillingSystemLabel = New System.Windows.Forms.Label()
        Me.LabTextBox = New System.Windows.Forms.TextBox()
        Me.LabComboBox = New System.Windows.Forms.ComboBox()
        Me.LabCaptionLabel = New System.Windows.Forms.Label()
        Me.SaveBarcodeList = New System.Windows.Forms.ListBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.LabButton = New System.Windows.Forms.Button()
        Me.LabBarcodeList = New System.Windows.Forms.ListBox()
        Me.BarcodeTextBox = New System.Windows.Forms.TextBox()
        Me.DepthLabel = New System.Windows.Forms.Label()
        Me.TrenchButton = New System.Windows.Forms.Button()
        Me.RemarkTextBox = New System.Windows.Forms.TextBox()
        Me.SteekbusCheck = New System.Windows.Forms.CheckBox()
        Me.GeroerdCheck = New System.Windows.Forms.CheckBox()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.DepthFromToLabel = New System.Windows.Forms.Label()
        Me.LayerCaptionLabel = New System.Windows.Forms.Label()
        Me.LayerNumberLabel = New System.Windows.Forms.Label()
        Me.DrillingCaptionLabel = New System.Windows.Forms.Label()
        Me.DrillingNumberLabel = New System.Windows.Forms.Label()
        Me.IdCaptionLabel = New System.Windows.Forms.Label()
        Me.MainMenuBar = New System.Windows.Forms.MainMenu()
        Me.BackMenuItem = New System.Windows.Forms.MenuItem()
        Me.HomeMenuItem = New System.Windows.Forms.MenuItem()
        Me.ToolsMenuItem = New System.Windows.Forms.MenuItem()
        Me.MoveToLabMenuItem = New System.Windows.Forms.MenuItem()
        Me.MoveToSaveMenuItem = New System.Windows.Forms.MenuItem()
        Me.RemoveBarcodeMenuItem = New System.Windows.Forms.MenuItem()
        Me.ControlCheckMenuItem = New System.Windows.Forms.MenuItem()
        Me.FileMenuItem = New System.Windows.Forms.MenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem()
        Me.BarcodeScanTimer = New System.Windows.Forms.Timer()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.ClosedCheck)
        Me.BackgroundPanel.Controls.Add(Me.DrillingSystemTextBox)
        Me.BackgroundPanel.Controls.Add(Me.DrillingSystemComboBox)
        Me.BackgroundPanel.Controls.Add(Me.DrillingSystemLabel)
        Me.BackgroundPanel.Controls.Add(Me.LabTextBox)
        Me.BackgroundPanel.Controls.Add(Me.LabComboBox)
        Me.BackgroundPanel.Controls.Add(Me.LabCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.SaveBarcodeList)
        Me.BackgroundPanel.Controls.Add(Me.SaveButton)
        Me.BackgroundPanel.Controls.Add(Me.LabButton)
        Me.BackgroundPanel.Controls.Add(Me.LabBarcodeList)
        Me.BackgroundPanel.Controls.Add(Me.BarcodeTextBox)
        Me.BackgroundPanel.Controls.Add(Me.DepthLabel)
        Me.BackgroundPanel.Controls.Add(Me.TrenchButton)
        Me.BackgroundPanel.Controls.Add(Me.RemarkTextBox)
        Me.BackgroundPanel.Controls.Add(Me.SteekbusCheck)
        Me.BackgroundPanel.Controls.Add(Me.GeroerdCheck)
        Me.BackgroundPanel.Controls.Add(Me.HintLabel)
        Me.BackgroundPanel.Controls.Add(Me.DepthFromToLabel)
        Me.BackgroundPanel.Controls.Add(Me.LayerCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.LayerNumberLabel)
        Me.BackgroundPanel.Controls.Add(Me.DrillingCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.DrillingNumberLabel)
        Me.BackgroundPanel.Controls.Add(Me.IdCaptionLabel)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'ClosedCheck
        '
        Me.ClosedCheck.Location = New System.Drawing.Point(156, 230)
        Me.ClosedCheck.Name = "chkAfgedicht"
        Me.ClosedCheck.Size = New System.Drawing.Size(80, 19)
        Me.ClosedCheck.TabIndex = 11
        Me.ClosedCheck.Text = ""
        '
        'DrillingSystemTextBox
        '
        Me.DrillingSystemTextBox.Location = New System.Drawing.Point(87, 17)
        Me.DrillingSystemTextBox.MaxLength = 100
        Me.DrillingSystemTextBox.Name = "txtBoorSysteem"
        Me.DrillingSystemTextBox.Size = New System.Drawing.Size(139, 21)
        Me.DrillingSystemTextBox.TabIndex = 1012
        '
        'DrillingSystemComboBox
        '
        Me.DrillingSystemComboBox.Location = New System.Drawing.Point(87, 17)
        Me.DrillingSystemComboBox.Name = "cboBoorsysteem"
        Me.DrillingSystemComboBox.Size = New System.Drawing.Size(150, 22)
        Me.DrillingSystemComboBox.TabIndex = 1
        '
        'DrillingSystemLabel
        '
        Me.DrillingSystemLabel.Location = New System.Drawing.Point(2, 19)
        Me.DrillingSystemLabel.Name = "Label5"
        Me.DrillingSystemLabel.Size = New System.Drawing.Size(85, 18)
        Me.DrillingSystemLabel.Text = ""
        '
        'LabTextBox
        '
        Me.LabTextBox.Location = New System.Drawing.Point(40, 171)
        Me.LabTextBox.MaxLength = 100
        Me.LabTextBox.Name = "txtLab"
        Me.LabTextBox.Size = New System.Drawing.Size(180, 21)
        Me.LabTextBox.TabIndex = 1000
        '
        'LabComboBox
        '
        Me.LabComboBox.Location = New System.Drawing.Point(40, 171)
        Me.LabComboBox.Name = "cboLab"
        Me.LabComboBox.Size = New System.Drawing.Size(180, 22)
        Me.LabComboBox.TabIndex = 7
        '
        'LabCaptionLabel
        '
        Me.LabCaptionLabel.Location = New System.Drawing.Point(8, 172)
        Me.LabCaptionLabel.Name = "Label3"
        Me.LabCaptionLabel.Size = New System.Drawing.Size(43, 21)
        Me.LabCaptionLabel.Text = "Bewaren"
        '
        'SaveBarcodeList
        '
        Me.SaveBarcodeList.Location = New System.Drawing.Point(128, 109)
        Me.SaveBarcodeList.Name = "lboBCBewaren"
        Me.SaveBarcodeList.Size = New System.Drawing.Size(109, 58)
        Me.SaveBarcodeList.TabIndex = 6
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(128, 85)
        Me.SaveButton.Name = "cmdBewaren"
        Me.SaveButton.Size = New System.Drawing.Size(109, 20)
        Me.SaveButton.TabIndex = 4
        Me.SaveButton.Text = "Bewaren"
        '
        'LabButton
        '
        Me.LabButton.Location = New System.Drawing.Point(8, 85)
        Me.LabButton.Name = "cmdNaarLab"
        Me.LabButton.Size = New System.Drawing.Size(109, 20)
        Me.LabButton.TabIndex = 3
        Me.LabButton.Text = ""
        '
        'LabBarcodeList
        '
        Me.LabBarcodeList.Location = New System.Drawing.Point(8, 109)
        Me.LabBarcodeList.Name = "lboBCLab"
        Me.LabBarcodeList.Size = New System.Drawing.Size(109, 58)
        Me.LabBarcodeList.TabIndex = 5
        '
        'BarcodeTextBox
        '
        Me.BarcodeTextBox.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.BarcodeTextBox.Location = New System.Drawing.Point(8, 54)
        Me.BarcodeTextBox.MaxLength = 100
        Me.BarcodeTextBox.Name = "txtBarcode"
        Me.BarcodeTextBox.Size = New System.Drawing.Size(229, 28)
        Me.BarcodeTextBox.TabIndex = 2
        '
        'DepthLabel
        '
        Me.DepthLabel.Location = New System.Drawing.Point(3, 39)
        Me.DepthLabel.Name = "Label29"
        Me.DepthLabel.Size = New System.Drawing.Size(152, 21)
        Me.DepthLabel.Text = ""
        '
        'TrenchButton
        '
        Me.TrenchButton.Location = New System.Drawing.Point(128, 250)
        Me.TrenchButton.Name = "cmdNaarProefsleuf"
        Me.TrenchButton.Size = New System.Drawing.Size(109, 15)
        Me.TrenchButton.TabIndex = 12
        Me.TrenchButton.Text = ""
        '
        'RemarkTextBox
        '
        Me.RemarkTextBox.Location = New System.Drawing.Point(8, 213)
        Me.RemarkTextBox.MaxLength = 250
        Me.RemarkTextBox.Multiline = True
        Me.RemarkTextBox.Name = "txtOpmerking"
        Me.RemarkTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarkTextBox.Size = New System.Drawing.Size(115, 52)
        Me.RemarkTextBox.TabIndex = 8
        '
        'SteekbusCheck
        '
        Me.SteekbusCheck.Location = New System.Drawing.Point(156, 212)
        Me.SteekbusCheck.Name = "chkSteekbus"
        Me.SteekbusCheck.Size = New System.Drawing.Size(80, 19)
        Me.SteekbusCheck.TabIndex = 10
        Me.SteekbusCheck.Text = "Steekbus"
        '
        'GeroerdCheck
        '
        Me.GeroerdCheck.Location = New System.Drawing.Point(156, 194)
        Me.GeroerdCheck.Name = "chkGeroerd"
        Me.GeroerdCheck.Size = New System.Drawing.Size(80, 19)
        Me.GeroerdCheck.TabIndex = 9
        Me.GeroerdCheck.Text = ""
        '
        'HintLabel
        '
        Me.HintLabel.Location = New System.Drawing.Point(3, 195)
        Me.HintLabel.Name = "Label2"
        Me.HintLabel.Size = New System.Drawing.Size(155, 18)
        Me.HintLabel.Text = ""
        '
        'DepthFromToLabel
        '
        Me.DepthFromToLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DepthFromToLabel.Location = New System.Drawing.Point(168, 1)
        Me.DepthFromToLabel.Name = "lblDiepteVanTot"
        Me.DepthFromToLabel.Size = New System.Drawing.Size(71, 21)
        Me.DepthFromToLabel.Text = ""
        '
        'LayerCaptionLabel
        '
        Me.LayerCaptionLabel.Location = New System.Drawing.Point(124, 1)
        Me.LayerCaptionLabel.Name = "Label15"
        Me.LayerCaptionLabel.Size = New System.Drawing.Size(48, 21)
        Me.LayerCaptionLabel.Text = ""
        '
        'LayerNumberLabel
        '
        Me.LayerNumberLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LayerNumberLabel.Location = New System.Drawing.Point(104, 1)
        Me.LayerNumberLabel.Name = "lblLaagNummer"
        Me.LayerNumberLabel.Size = New System.Drawing.Size(25, 21)
        Me.LayerNumberLabel.Text = "Label4"
        '
        'DrillingCaptionLabel
        '
        Me.DrillingCaptionLabel.Location = New System.Drawing.Point(72, 1)
        Me.DrillingCaptionLabel.Name = "Label4"
        Me.DrillingCaptionLabel.Size = New System.Drawing.Size(36, 21)
        Me.DrillingCaptionLabel.Text = "Laag:"
        '
        'DrillingNumberLabel
        '
        Me.DrillingNumberLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DrillingNumberLabel.Location = New System.Drawing.Point(52, 1)
        Me.DrillingNumberLabel.Name = "lblBoringNummer"
        Me.DrillingNumberLabel.Size = New System.Drawing.Size(23, 21)
        Me.DrillingNumberLabel.Text = "Label4"
        '
        'IdCaptionLabel
        '
        Me.IdCaptionLabel.Location = New System.Drawing.Point(2, 1)
        Me.IdCaptionLabel.Name = "Label1"
        Me.IdCaptionLabel.Size = New System.Drawing.Size(70, 21)
        Me.IdCaptionLabel.Text = "Bo.:"
        '
        'MainMenuBar
        '
        Me.MainMenuBar.MenuItems.Add(Me.BackMenuItem)
        Me.MainMenuBar.MenuItems.Add(Me.HomeMenuItem)
        '
        'BackMenuItem
        '
        Me.BackMenuItem.Text = "Terug"
        '
        'HomeMenuItem
        '
        Me.HomeMenuItem.MenuItems.Add(Me.ToolsMenuItem)
        Me.HomeMenuItem.MenuItems.Add(Me.FileMenuItem)
        Me.HomeMenuItem.Text = "Menu"
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.MenuItems.Add(Me.MoveToLabMenuItem)
        Me.ToolsMenuItem.MenuItems.Add(Me.MoveToSaveMenuItem)
        Me.ToolsMenuItem.MenuItems.Add(Me.RemoveBarcodeMenuItem)
        Me.ToolsMenuItem.MenuItems.Add(Me.ControlCheckMenuItem)
        Me.ToolsMenuItem.Text = "Center radius"
        '
        'MoveToLabMenuItem
        '
        Me.MoveToLabMenuItem.Text = "Verplaats barcode"
        '
        'MoveToSaveMenuItem
        '
        Me.MoveToSaveMenuItem.Text = "Verplaats barcode"
        '
        'RemoveBarcodeMenuItem
        '
        Me.RemoveBarcodeMenuItem.Text = "Verwijder monster"
        '
        'ControlCheckMenuItem
        '
        Me.ControlCheckMenuItem.Text = "c.g. aansluiten"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.MenuItems.Add(Me.SaveMenuItem)
        Me.FileMenuItem.Text = "Bestand"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Text = "Bestand opslaan"
        '
        'SampleEntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenuBar
        Me.Name = "frm304"
        Me.Text = "Monstername"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents SteekbusCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GeroerdCheck As System.Windows.Forms.CheckBox
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents RemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TrenchButton As System.Windows.Forms.Button
    Friend WithEvents MainMenuBar As System.Windows.Forms.MainMenu
    Friend WithEvents BackMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HomeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LabButton As System.Windows.Forms.Button
    Friend WithEvents LabBarcodeList As System.Windows.Forms.ListBox
    Friend WithEvents BarcodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DepthLabel As System.Windows.Forms.Label
    Friend WithEvents DepthFromToLabel As System.Windows.Forms.Label
    Friend WithEvents LayerCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents LayerNumberLabel As System.Windows.Forms.Label
    Friend WithEvents DrillingCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents DrillingNumberLabel As System.Windows.Forms.Label
    Friend WithEvents IdCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ToolsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents RemoveBarcodeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SaveBarcodeList As System.Windows.Forms.ListBox
    Friend WithEvents LabTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LabComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LabCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents MoveToLabMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MoveToSaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ControlCheckMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BarcodeScanTimer As System.Windows.Forms.Timer
    Friend WithEvents DrillingSystemComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DrillingSystemLabel As System.Windows.Forms.Label
    Friend WithEvents DrillingSystemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClosedCheck As System.Windows.Forms.CheckBox
End Class
End Namespace
