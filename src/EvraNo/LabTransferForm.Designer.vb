Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LabTransferForm
    Inherits System.Windows.Forms.Form

    'Form broodt Dispose om de lijst met componenten op te ruimen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Vereist door de Windows Form-ontwerpfunctie
    Private components As System.ComponentModel.IContainer
    Private MainMenu1 As System.Windows.Forms.MainMenu

    'OPMERKING: De volgende procedure is vereist door de Windows Form-ontwerpfunctie
    'Kan worden gewijzigd in Windows Form-ontwerpfunctie.  
    'Gebruik niet de code-editor voor de wijziging.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.FileMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MoveBarcodeToLabMenuItem = New System.Windows.Forms.MenuItem
        Me.MoveBarcodeToSavedMenuItem = New System.Windows.Forms.MenuItem
        Me.DeleteSelectedBarcodeMenuItem = New System.Windows.Forms.MenuItem
        Me.ToggleCheckDigitMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.SaveFileMenuItem = New System.Windows.Forms.MenuItem
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.TestTrenchTypeLabel = New System.Windows.Forms.Label
        Me.DepthRangeLabel = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.LevelNumberLabel = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.BoreholeNumberLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SavedBarcodeList = New System.Windows.Forms.ListBox
        Me.LabTextBox = New System.Windows.Forms.TextBox
        Me.LabComboBox = New System.Windows.Forms.ComboBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.SendToLabButton = New System.Windows.Forms.Button
        Me.LabBarcodeList = New System.Windows.Forms.ListBox
        Me.BarcodeTextBox = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.BarcodeScanTimer = New System.Windows.Forms.Timer
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.FileMenu)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = ""
        '
        'FileMenu
        '
        Me.FileMenu.MenuItems.Add(Me.MenuItem3)
        Me.FileMenu.MenuItems.Add(Me.MenuItem5)
        Me.FileMenu.Text = ""
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.MoveBarcodeToLabMenuItem)
        Me.MenuItem3.MenuItems.Add(Me.MoveBarcodeToSavedMenuItem)
        Me.MenuItem3.MenuItems.Add(Me.DeleteSelectedBarcodeMenuItem)
        Me.MenuItem3.MenuItems.Add(Me.ToggleCheckDigitMenuItem)
        Me.MenuItem3.Text = ""
        '
        'MoveBarcodeToLabMenuItem
        '
        Me.MoveBarcodeToLabMenuItem.Text = ""
        '
        'MoveBarcodeToSavedMenuItem
        '
        Me.MoveBarcodeToSavedMenuItem.Text = ""
        '
        'DeleteSelectedBarcodeMenuItem
        '
        Me.DeleteSelectedBarcodeMenuItem.Text = ""
        '
        'ToggleCheckDigitMenuItem
        '
        Me.ToggleCheckDigitMenuItem.Text = ""
        '
        'MenuItem5
        '
        Me.MenuItem5.MenuItems.Add(Me.SaveFileMenuItem)
        Me.MenuItem5.Text = ""
        '
        'SaveFileMenuItem
        '
        Me.SaveFileMenuItem.Text = ""
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.TestTrenchTypeLabel)
        Me.BackgroundPanel.Controls.Add(Me.DepthRangeLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label15)
        Me.BackgroundPanel.Controls.Add(Me.LevelNumberLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label4)
        Me.BackgroundPanel.Controls.Add(Me.BoreholeNumberLabel)
        Me.BackgroundPanel.Controls.Add(Me.Label1)
        Me.BackgroundPanel.Controls.Add(Me.SavedBarcodeList)
        Me.BackgroundPanel.Controls.Add(Me.LabTextBox)
        Me.BackgroundPanel.Controls.Add(Me.LabComboBox)
        Me.BackgroundPanel.Controls.Add(Me.SaveButton)
        Me.BackgroundPanel.Controls.Add(Me.SendToLabButton)
        Me.BackgroundPanel.Controls.Add(Me.LabBarcodeList)
        Me.BackgroundPanel.Controls.Add(Me.BarcodeTextBox)
        Me.BackgroundPanel.Controls.Add(Me.Label29)
        Me.BackgroundPanel.Controls.Add(Me.Label2)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'TestTrenchTypeLabel
        '
        Me.TestTrenchTypeLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TestTrenchTypeLabel.Location = New System.Drawing.Point(3, 24)
        Me.TestTrenchTypeLabel.Name = "lblTestTrenchMonterType"
        Me.TestTrenchTypeLabel.Size = New System.Drawing.Size(234, 20)
        Me.TestTrenchTypeLabel.Text = "PostPleisterMonster"
        Me.TestTrenchTypeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DepthRangeLabel
        '
        Me.DepthRangeLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DepthRangeLabel.Location = New System.Drawing.Point(168, 1)
        Me.DepthRangeLabel.Name = "lblDiepteVanTot"
        Me.DepthRangeLabel.Size = New System.Drawing.Size(71, 21)
        Me.DepthRangeLabel.Text = "Depth from to"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(124, 1)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 21)
        Me.Label15.Text = "Layer"
        '
        'LevelNumberLabel
        '
        Me.LevelNumberLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LevelNumberLabel.Location = New System.Drawing.Point(104, 1)
        Me.LevelNumberLabel.Name = "lblLaagNummer"
        Me.LevelNumberLabel.Size = New System.Drawing.Size(25, 21)
        Me.LevelNumberLabel.Text = "99"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(72, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 21)
        Me.Label4.Text = "Drill.:"
        '
        'BoreholeNumberLabel
        '
        Me.BoreholeNumberLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BoreholeNumberLabel.Location = New System.Drawing.Point(52, 1)
        Me.BoreholeNumberLabel.Name = "lblBoringNummer"
        Me.BoreholeNumberLabel.Size = New System.Drawing.Size(23, 21)
        Me.BoreholeNumberLabel.Text = "99"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 21)
        Me.Label1.Text = "Trench N°:"
        '
        'SavedBarcodeList
        '
        Me.SavedBarcodeList.Location = New System.Drawing.Point(128, 122)
        Me.SavedBarcodeList.Name = "lboBCBewaren"
        Me.SavedBarcodeList.Size = New System.Drawing.Size(109, 72)
        Me.SavedBarcodeList.TabIndex = 5
        '
        'LabTextBox
        '
        Me.LabTextBox.Location = New System.Drawing.Point(40, 200)
        Me.LabTextBox.MaxLength = 100
        Me.LabTextBox.Name = "txtLab"
        Me.LabTextBox.Size = New System.Drawing.Size(180, 21)
        Me.LabTextBox.TabIndex = 1000
        '
        'LabComboBox
        '
        Me.LabComboBox.Location = New System.Drawing.Point(40, 200)
        Me.LabComboBox.Name = "cboLab"
        Me.LabComboBox.Size = New System.Drawing.Size(180, 22)
        Me.LabComboBox.TabIndex = 6
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(128, 96)
        Me.SaveButton.Name = "cmdBewaren"
        Me.SaveButton.Size = New System.Drawing.Size(109, 20)
        Me.SaveButton.TabIndex = 3
        Me.SaveButton.Text = ""
        '
        'SendToLabButton
        '
        Me.SendToLabButton.Location = New System.Drawing.Point(8, 96)
        Me.SendToLabButton.Name = "cmdNaarLab"
        Me.SendToLabButton.Size = New System.Drawing.Size(109, 20)
        Me.SendToLabButton.TabIndex = 2
        Me.SendToLabButton.Text = ""
        '
        'LabBarcodeList
        '
        Me.LabBarcodeList.Location = New System.Drawing.Point(8, 122)
        Me.LabBarcodeList.Name = "lboBCLab"
        Me.LabBarcodeList.Size = New System.Drawing.Size(109, 72)
        Me.LabBarcodeList.TabIndex = 4
        '
        'BarcodeTextBox
        '
        Me.BarcodeTextBox.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.BarcodeTextBox.Location = New System.Drawing.Point(8, 62)
        Me.BarcodeTextBox.MaxLength = 100
        Me.BarcodeTextBox.Name = "txtBarcode"
        Me.BarcodeTextBox.Size = New System.Drawing.Size(229, 28)
        Me.BarcodeTextBox.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(3, 46)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(152, 21)
        Me.Label29.Text = "Barcode :"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 201)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 21)
        Me.Label2.Text = "Lab :"
        '
        'LabTransferForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frm306"
        Me.Text = "frm306 protolithen"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FileMenu As System.Windows.Forms.MenuItem
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents SavedBarcodeList As System.Windows.Forms.ListBox
    Friend WithEvents LabTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LabComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SendToLabButton As System.Windows.Forms.Button
    Friend WithEvents LabBarcodeList As System.Windows.Forms.ListBox
    Friend WithEvents BarcodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteSelectedBarcodeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DepthRangeLabel As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LevelNumberLabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BoreholeNumberLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TestTrenchTypeLabel As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MoveBarcodeToLabMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MoveBarcodeToSavedMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ToggleCheckDigitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BarcodeScanTimer As System.Windows.Forms.Timer
End Class
End Namespace
