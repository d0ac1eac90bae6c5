Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SampleBarcodeForm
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

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mnuHoofd = New System.Windows.Forms.MainMenu
        Me.OkMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuCommandItem = New System.Windows.Forms.MenuItem
        Me.EditMenuItem = New System.Windows.Forms.MenuItem
        Me.MoveBarcodeToLabMenuItem = New System.Windows.Forms.MenuItem
        Me.MoveBarcodeToSavedMenuItem = New System.Windows.Forms.MenuItem
        Me.RemoveSelectedBarcodeMenuItem = New System.Windows.Forms.MenuItem
        Me.ToggleCheckDigitMenuItem = New System.Windows.Forms.MenuItem
        Me.FileMenuItem = New System.Windows.Forms.MenuItem
        Me.SaveFileMenuItem = New System.Windows.Forms.MenuItem
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.RemarkTextBox = New System.Windows.Forms.TextBox
        Me.RemarkLabel = New System.Windows.Forms.Label
        Me.SavedBarcodeListBox = New System.Windows.Forms.ListBox
        Me.LabTextBox = New System.Windows.Forms.TextBox
        Me.LabComboBox = New System.Windows.Forms.ComboBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.ToLabButton = New System.Windows.Forms.Button
        Me.LabBarcodeListBox = New System.Windows.Forms.ListBox
        Me.BarcodeTextBox = New System.Windows.Forms.TextBox
        Me.HintLabel = New System.Windows.Forms.Label
        Me.LabInputLabel = New System.Windows.Forms.Label
        Me.IndividualSampleIdLabel = New System.Windows.Forms.Label
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.NameLabel = New System.Windows.Forms.Label
        Me.LabLabel = New System.Windows.Forms.Label
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BarcodeScanTimer = New System.Windows.Forms.Timer
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuHoofd
        '
        Me.mnuHoofd.MenuItems.Add(Me.OkMenuItem)
        Me.mnuHoofd.MenuItems.Add(Me.MenuCommandItem)
        '
        'OkMenuItem
        '
        Me.OkMenuItem.Text = "OK"
        '
        'MenuCommandItem
        '
        Me.MenuCommandItem.MenuItems.Add(Me.EditMenuItem)
        Me.MenuCommandItem.MenuItems.Add(Me.FileMenuItem)
        Me.MenuCommandItem.Text = "Menu"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.MenuItems.Add(Me.MoveBarcodeToLabMenuItem)
        Me.EditMenuItem.MenuItems.Add(Me.MoveBarcodeToSavedMenuItem)
        Me.EditMenuItem.MenuItems.Add(Me.RemoveSelectedBarcodeMenuItem)
        Me.EditMenuItem.MenuItems.Add(Me.ToggleCheckDigitMenuItem)
        Me.EditMenuItem.Text = "Bewerken"
        '
        'MoveBarcodeToLabMenuItem
        '
        Me.MoveBarcodeToLabMenuItem.Text = "Verplaats geselecteerde barcode naar lab"
        '
        'MoveBarcodeToSavedMenuItem
        '
        Me.MoveBarcodeToSavedMenuItem.Text = "Verplaats geselecteerde barcode naar Bewaren"
        '
        'RemoveSelectedBarcodeMenuItem
        '
        Me.RemoveSelectedBarcodeMenuItem.Text = "Verwijder geselecteerde Barcode"
        '
        'ToggleCheckDigitMenuItem
        '
        Me.ToggleCheckDigitMenuItem.Text = "Zet Ctrlgetal aan uit"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.MenuItems.Add(Me.SaveFileMenuItem)
        Me.FileMenuItem.Text = "Bestand"
        '
        'SaveFileMenuItem
        '
        Me.SaveFileMenuItem.Text = "Bestand opslaan"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.RemarkTextBox)
        Me.BackgroundPanel.Controls.Add(Me.RemarkLabel)
        Me.BackgroundPanel.Controls.Add(Me.SavedBarcodeListBox)
        Me.BackgroundPanel.Controls.Add(Me.LabTextBox)
        Me.BackgroundPanel.Controls.Add(Me.LabComboBox)
        Me.BackgroundPanel.Controls.Add(Me.SaveButton)
        Me.BackgroundPanel.Controls.Add(Me.ToLabButton)
        Me.BackgroundPanel.Controls.Add(Me.LabBarcodeListBox)
        Me.BackgroundPanel.Controls.Add(Me.BarcodeTextBox)
        Me.BackgroundPanel.Controls.Add(Me.HintLabel)
        Me.BackgroundPanel.Controls.Add(Me.LabInputLabel)
        Me.BackgroundPanel.Controls.Add(Me.IndividualSampleIdLabel)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.NameLabel)
        Me.BackgroundPanel.Controls.Add(Me.LabLabel)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "BackgroundPanel"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'RemarkTextBox
        '
        Me.RemarkTextBox.Location = New System.Drawing.Point(8, 215)
        Me.RemarkTextBox.MaxLength = 250
        Me.RemarkTextBox.Multiline = True
        Me.RemarkTextBox.Name = "RemarkTextBox"
        Me.RemarkTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarkTextBox.Size = New System.Drawing.Size(212, 52)
        Me.RemarkTextBox.TabIndex = 7
        '
        'RemarkLabel
        '
        Me.RemarkLabel.Location = New System.Drawing.Point(8, 199)
        Me.RemarkLabel.Name = "RemarkLabel"
        Me.RemarkLabel.Size = New System.Drawing.Size(229, 18)
        Me.RemarkLabel.Text = "Opmerking"
        '
        'SavedBarcodeListBox
        '
        Me.SavedBarcodeListBox.Location = New System.Drawing.Point(128, 95)
        Me.SavedBarcodeListBox.Name = "SavedBarcodeListBox"
        Me.SavedBarcodeListBox.Size = New System.Drawing.Size(109, 72)
        Me.SavedBarcodeListBox.TabIndex = 5
        '
        'LabTextBox
        '
        Me.LabTextBox.Location = New System.Drawing.Point(40, 173)
        Me.LabTextBox.MaxLength = 100
        Me.LabTextBox.Name = "LabTextBox"
        Me.LabTextBox.Size = New System.Drawing.Size(180, 21)
        Me.LabTextBox.TabIndex = 1000
        '
        'LabComboBox
        '
        Me.LabComboBox.Location = New System.Drawing.Point(40, 173)
        Me.LabComboBox.Name = "LabComboBox"
        Me.LabComboBox.Size = New System.Drawing.Size(180, 22)
        Me.LabComboBox.TabIndex = 6
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(128, 69)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(109, 20)
        Me.SaveButton.TabIndex = 3
        Me.SaveButton.Text = "Bewaren"
        '
        'ToLabButton
        '
        Me.ToLabButton.Location = New System.Drawing.Point(8, 69)
        Me.ToLabButton.Name = "ToLabButton"
        Me.ToLabButton.Size = New System.Drawing.Size(109, 20)
        Me.ToLabButton.TabIndex = 2
        Me.ToLabButton.Text = "Naar Lab"
        '
        'LabBarcodeListBox
        '
        Me.LabBarcodeListBox.Location = New System.Drawing.Point(8, 95)
        Me.LabBarcodeListBox.Name = "LabBarcodeListBox"
        Me.LabBarcodeListBox.Size = New System.Drawing.Size(109, 72)
        Me.LabBarcodeListBox.TabIndex = 4
        '
        'BarcodeTextBox
        '
        Me.BarcodeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.BarcodeTextBox.Location = New System.Drawing.Point(8, 37)
        Me.BarcodeTextBox.MaxLength = 100
        Me.BarcodeTextBox.Name = "BarcodeTextBox"
        Me.BarcodeTextBox.Size = New System.Drawing.Size(229, 28)
        Me.BarcodeTextBox.TabIndex = 1
        '
        'HintLabel
        '
        Me.HintLabel.Location = New System.Drawing.Point(3, 21)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(152, 21)
        Me.HintLabel.Text = "Uniek monsternummer"
        '
        'LabInputLabel
        '
        Me.LabInputLabel.Location = New System.Drawing.Point(8, 174)
        Me.LabInputLabel.Name = "LabInputLabel"
        Me.LabInputLabel.Size = New System.Drawing.Size(43, 21)
        Me.LabInputLabel.Text = "Lab"
        '
        'IndividualSampleIdLabel
        '
        Me.IndividualSampleIdLabel.Location = New System.Drawing.Point(57, 4)
        Me.IndividualSampleIdLabel.Name = "IndividualSampleIdLabel"
        Me.IndividualSampleIdLabel.Size = New System.Drawing.Size(50, 16)
        Me.IndividualSampleIdLabel.Text = "104"
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(3, 4)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(60, 21)
        Me.CaptionLabel.Text = "Staal nr"
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(150, 4)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(87, 16)
        Me.NameLabel.Text = "Naam"
        '
        'LabLabel
        '
        Me.LabLabel.Location = New System.Drawing.Point(106, 4)
        Me.LabLabel.Name = "LabLabel"
        Me.LabLabel.Size = New System.Drawing.Size(49, 21)
        Me.LabLabel.Text = "ASV"
        '
        'SampleBarcodeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.mnuHoofd
        Me.Name = "SampleBarcodeForm"
        Me.Text = "Staalinformatie"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mnuHoofd As System.Windows.Forms.MainMenu
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents IndividualSampleIdLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents LabLabel As System.Windows.Forms.Label
    Friend WithEvents BarcodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OkMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCommandItem As System.Windows.Forms.MenuItem
    Friend WithEvents LabBarcodeListBox As System.Windows.Forms.ListBox
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents RemoveSelectedBarcodeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ToLabButton As System.Windows.Forms.Button
    Friend WithEvents LabComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LabInputLabel As System.Windows.Forms.Label
    Friend WithEvents LabTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SavedBarcodeListBox As System.Windows.Forms.ListBox
    Friend WithEvents RemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarkLabel As System.Windows.Forms.Label
    Friend WithEvents MoveBarcodeToLabMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MoveBarcodeToSavedMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ToggleCheckDigitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BarcodeScanTimer As System.Windows.Forms.Timer
End Class
End Namespace
