Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LabTransferForm2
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
        Me.components = New System.ComponentModel.Container
        Me.mnuSIKB = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuCommand = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.ShowSampleNameMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.ShowFullTextMenuItem = New System.Windows.Forms.MenuItem
        Me.ShowRemarkMenuItem = New System.Windows.Forms.MenuItem
        Me.MoveSampleUpMenuItem = New System.Windows.Forms.MenuItem
        Me.MoveSampleDownMenuItem = New System.Windows.Forms.MenuItem
        Me.DeleteSampleMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MoveBarcodeToLabMenuItem = New System.Windows.Forms.MenuItem
        Me.MoveBarcodeToSavedMenuItem = New System.Windows.Forms.MenuItem
        Me.DeleteSelectedBarcodeMenuItem = New System.Windows.Forms.MenuItem
        Me.ToggleCheckDigitMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.SaveFileMenuItem = New System.Windows.Forms.MenuItem
        Me.LabComboBox = New System.Windows.Forms.ComboBox
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.NameLabel = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.MonsterListBox = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.SavedBarcodeListBox = New System.Windows.Forms.ListBox
        Me.LabTextBox = New System.Windows.Forms.TextBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.ToLabButton = New System.Windows.Forms.Button
        Me.LabBarcodeListBox = New System.Windows.Forms.ListBox
        Me.BarcodeTextBox = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PartijkeuringIdLabel = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.LocalSip = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BarcodeScanTimer = New System.Windows.Forms.Timer
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuSIKB
        '
        Me.mnuSIKB.MenuItems.Add(Me.MenuItem1)
        Me.mnuSIKB.MenuItems.Add(Me.MenuCommand)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "&Vorige"
        '
        'MenuCommand
        '
        Me.MenuCommand.MenuItems.Add(Me.MenuItem5)
        Me.MenuCommand.MenuItems.Add(Me.MenuItem4)
        Me.MenuCommand.MenuItems.Add(Me.MenuItem2)
        Me.MenuCommand.MenuItems.Add(Me.MenuItem3)
        Me.MenuCommand.Text = "Me&nu"
        '
        'MenuItem5
        '
        Me.MenuItem5.MenuItems.Add(Me.ShowSampleNameMenuItem)
        Me.MenuItem5.Text = "Monstername op plan"
        '
        'ShowSampleNameMenuItem
        '
        Me.ShowSampleNameMenuItem.Text = "Bekijk monstername op plan"
        '
        'MenuItem4
        '
        Me.MenuItem4.MenuItems.Add(Me.ShowFullTextMenuItem)
        Me.MenuItem4.MenuItems.Add(Me.ShowRemarkMenuItem)
        Me.MenuItem4.MenuItems.Add(Me.MoveSampleUpMenuItem)
        Me.MenuItem4.MenuItems.Add(Me.MoveSampleDownMenuItem)
        Me.MenuItem4.MenuItems.Add(Me.DeleteSampleMenuItem)
        Me.MenuItem4.Text = "Monsterlijst"
        '
        'ShowFullTextMenuItem
        '
        Me.ShowFullTextMenuItem.Text = "Toon de hele tekst van deze regel"
        '
        'ShowRemarkMenuItem
        '
        Me.ShowRemarkMenuItem.Text = "Toon opmerking bij dit monster"
        '
        'MoveSampleUpMenuItem
        '
        Me.MoveSampleUpMenuItem.Text = "Verplaats dit monster omhoog"
        '
        'MoveSampleDownMenuItem
        '
        Me.MoveSampleDownMenuItem.Text = "Verplaats dit monster omlaag"
        '
        'DeleteSampleMenuItem
        '
        Me.DeleteSampleMenuItem.Text = "Verwijder dit monster"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MoveBarcodeToLabMenuItem)
        Me.MenuItem2.MenuItems.Add(Me.MoveBarcodeToSavedMenuItem)
        Me.MenuItem2.MenuItems.Add(Me.DeleteSelectedBarcodeMenuItem)
        Me.MenuItem2.MenuItems.Add(Me.ToggleCheckDigitMenuItem)
        Me.MenuItem2.Text = "Barcodes"
        '
        'MoveBarcodeToLabMenuItem
        '
        Me.MoveBarcodeToLabMenuItem.Text = "Verplaats geselecteerde barcode naar labo"
        '
        'MoveBarcodeToSavedMenuItem
        '
        Me.MoveBarcodeToSavedMenuItem.Text = "Verplaats geselecteerde barcode naar bewaren"
        '
        'DeleteSelectedBarcodeMenuItem
        '
        Me.DeleteSelectedBarcodeMenuItem.Text = "Verwijder geselecteerde barcode"
        '
        'ToggleCheckDigitMenuItem
        '
        Me.ToggleCheckDigitMenuItem.Text = "Zet gebruik controlegetal aan/uit"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.SaveFileMenuItem)
        Me.MenuItem3.Text = "Bestand"
        '
        'SaveFileMenuItem
        '
        Me.SaveFileMenuItem.Text = "Bestand opslaan"
        '
        'LabComboBox
        '
        Me.LabComboBox.Location = New System.Drawing.Point(39, 241)
        Me.LabComboBox.Name = "cboLabs"
        Me.LabComboBox.Size = New System.Drawing.Size(180, 22)
        Me.LabComboBox.TabIndex = 7
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.NameLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label34)
        Me.BackgroundPanel.Controls.Add(Me.MonsterListBox)
        Me.BackgroundPanel.Controls.Add(Me.Label3)
        Me.BackgroundPanel.Controls.Add(Me.SavedBarcodeListBox)
        Me.BackgroundPanel.Controls.Add(Me.LabTextBox)
        Me.BackgroundPanel.Controls.Add(Me.SaveButton)
        Me.BackgroundPanel.Controls.Add(Me.ToLabButton)
        Me.BackgroundPanel.Controls.Add(Me.LabBarcodeListBox)
        Me.BackgroundPanel.Controls.Add(Me.BarcodeTextBox)
        Me.BackgroundPanel.Controls.Add(Me.Label29)
        Me.BackgroundPanel.Controls.Add(Me.LabComboBox)
        Me.BackgroundPanel.Controls.Add(Me.Label4)
        Me.BackgroundPanel.Controls.Add(Me.PartijkeuringIdLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label23)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(89, 4)
        Me.NameLabel.Name = "lblNaam"
        Me.NameLabel.Size = New System.Drawing.Size(145, 17)
        Me.NameLabel.Text = "Qqq"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(48, 4)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(49, 16)
        Me.Label34.Text = "Naam:"
        '
        'MonsterListBox
        '
        Me.MonsterListBox.Items.Add("Qqq")
        Me.MonsterListBox.Location = New System.Drawing.Point(2, 36)
        Me.MonsterListBox.Name = "lboMonsterLijst"
        Me.MonsterListBox.Size = New System.Drawing.Size(233, 86)
        Me.MonsterListBox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 20)
        Me.Label3.Text = "Naar bewaren"
        '
        'SavedBarcodeListBox
        '
        Me.SavedBarcodeListBox.Location = New System.Drawing.Point(125, 194)
        Me.SavedBarcodeListBox.Name = "lboBarcodesBewaren"
        Me.SavedBarcodeListBox.Size = New System.Drawing.Size(109, 44)
        Me.SavedBarcodeListBox.TabIndex = 6
        '
        'LabTextBox
        '
        Me.LabTextBox.Location = New System.Drawing.Point(39, 241)
        Me.LabTextBox.MaxLength = 100
        Me.LabTextBox.Name = "txtLab"
        Me.LabTextBox.Size = New System.Drawing.Size(180, 21)
        Me.LabTextBox.TabIndex = 1001
        Me.LabTextBox.Visible = False
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(125, 171)
        Me.SaveButton.Name = "cmdBewaren"
        Me.SaveButton.Size = New System.Drawing.Size(109, 20)
        Me.SaveButton.TabIndex = 4
        Me.SaveButton.Text = "+ bewaren"
        '
        'ToLabButton
        '
        Me.ToLabButton.Location = New System.Drawing.Point(5, 171)
        Me.ToLabButton.Name = "cmdNaarLab"
        Me.ToLabButton.Size = New System.Drawing.Size(109, 20)
        Me.ToLabButton.TabIndex = 3
        Me.ToLabButton.Text = "+ labo"
        '
        'LabBarcodeListBox
        '
        Me.LabBarcodeListBox.Location = New System.Drawing.Point(5, 194)
        Me.LabBarcodeListBox.Name = "lboBarcodesLab"
        Me.LabBarcodeListBox.Size = New System.Drawing.Size(109, 44)
        Me.LabBarcodeListBox.TabIndex = 5
        '
        'BarcodeTextBox
        '
        Me.BarcodeTextBox.Font = New System.Drawing.Font("Courier New", 14.0!, System.Drawing.FontStyle.Bold)
        Me.BarcodeTextBox.Location = New System.Drawing.Point(4, 140)
        Me.BarcodeTextBox.MaxLength = 100
        Me.BarcodeTextBox.Name = "txtBarcode"
        Me.BarcodeTextBox.Size = New System.Drawing.Size(229, 28)
        Me.BarcodeTextBox.TabIndex = 2
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(4, 124)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(152, 21)
        Me.Label29.Text = "Nieuwe voorziene barcode"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 242)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 21)
        Me.Label4.Text = "Labo:"
        '
        'PartijkeuringIdLabel
        '
        Me.PartijkeuringIdLabel.Location = New System.Drawing.Point(25, 4)
        Me.PartijkeuringIdLabel.Name = "lblPartijkeuringID"
        Me.PartijkeuringIdLabel.Size = New System.Drawing.Size(25, 16)
        Me.PartijkeuringIdLabel.Text = "102012"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(4, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(25, 16)
        Me.Label23.Text = "ID:"
        '
        'LabTransferForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.mnuSIKB
        Me.Name = "frmLaboitems"
        Me.Text = "Alle monsters"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mnuSIKB As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCommand As System.Windows.Forms.MenuItem
    Friend WithEvents LabComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents PartijkeuringIdLabel As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents MonsterListBox As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SavedBarcodeListBox As System.Windows.Forms.ListBox
    Friend WithEvents LabTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ToLabButton As System.Windows.Forms.Button
    Friend WithEvents LabBarcodeListBox As System.Windows.Forms.ListBox
    Friend WithEvents BarcodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LocalSip As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MoveBarcodeToLabMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MoveBarcodeToSavedMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteSelectedBarcodeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ToggleCheckDigitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ShowRemarkMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MoveSampleUpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MoveSampleDownMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteSampleMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BarcodeScanTimer As System.Windows.Forms.Timer
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents ShowSampleNameMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ShowFullTextMenuItem As System.Windows.Forms.MenuItem
End Class
End Namespace
