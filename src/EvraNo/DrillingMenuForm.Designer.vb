Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DrillingMenuForm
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
    Private mnuMenu As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuMenu = New System.Windows.Forms.MainMenu
        Me.ReportsMenuItem = New System.Windows.Forms.MenuItem
        Me.ProjectMenuItem = New System.Windows.Forms.MenuItem
        Me.FileMenuItem = New System.Windows.Forms.MenuItem
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.CoarseFractionButton = New System.Windows.Forms.Button
        Me.FineFractionButton = New System.Windows.Forms.Button
        Me.CollectSamplesButton = New System.Windows.Forms.Button
        Me.SoilCodeLabel = New System.Windows.Forms.Label
        Me.SoilCodeCaptionLabel = New System.Windows.Forms.Label
        Me.DepthRangeLabel = New System.Windows.Forms.Label
        Me.TopDepthCaptionLabel = New System.Windows.Forms.Label
        Me.LayerNumberLabel = New System.Windows.Forms.Label
        Me.ProbeNumberCaptionLabel = New System.Windows.Forms.Label
        Me.BoringNumberLabel = New System.Windows.Forms.Label
        Me.BoringNumberCaptionLabel = New System.Windows.Forms.Label
        Me.TrenchDetailsButton = New System.Windows.Forms.Button
        Me.NaturalInclusionsButton = New System.Windows.Forms.Button
        Me.AnomaliesButton = New System.Windows.Forms.Button
        Me.ColorOdorOilButton = New System.Windows.Forms.Button
        Me.LayerSamplesBarcodesButton = New System.Windows.Forms.Button
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.DepthCaptionLabel = New System.Windows.Forms.Label
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMenu
        '
        Me.mnuMenu.MenuItems.Add(Me.ReportsMenuItem)
        Me.mnuMenu.MenuItems.Add(Me.ProjectMenuItem)
        '
        'ReportsMenuItem
        '
        Me.ReportsMenuItem.Text = "Menu"
        '
        'ProjectMenuItem
        '
        Me.ProjectMenuItem.MenuItems.Add(Me.FileMenuItem)
        Me.ProjectMenuItem.Text = "Bestand"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.MenuItems.Add(Me.SaveMenuItem)
        Me.FileMenuItem.Text = "Opslaan"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Text = "Opslaan"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.CoarseFractionButton)
        Me.BackgroundPanel.Controls.Add(Me.FineFractionButton)
        Me.BackgroundPanel.Controls.Add(Me.CollectSamplesButton)
        Me.BackgroundPanel.Controls.Add(Me.SoilCodeLabel)
        Me.BackgroundPanel.Controls.Add(Me.SoilCodeCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.DepthRangeLabel)
        Me.BackgroundPanel.Controls.Add(Me.TopDepthCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.LayerNumberLabel)
        Me.BackgroundPanel.Controls.Add(Me.ProbeNumberCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.BoringNumberLabel)
        Me.BackgroundPanel.Controls.Add(Me.BoringNumberCaptionLabel)
        Me.BackgroundPanel.Controls.Add(Me.TrenchDetailsButton)
        Me.BackgroundPanel.Controls.Add(Me.NaturalInclusionsButton)
        Me.BackgroundPanel.Controls.Add(Me.AnomaliesButton)
        Me.BackgroundPanel.Controls.Add(Me.ColorOdorOilButton)
        Me.BackgroundPanel.Controls.Add(Me.LayerSamplesBarcodesButton)
        Me.BackgroundPanel.Controls.Add(Me.HeaderLabel)
        Me.BackgroundPanel.Controls.Add(Me.DepthCaptionLabel)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'CoarseFractionButton
        '
        Me.CoarseFractionButton.Location = New System.Drawing.Point(72, 241)
        Me.CoarseFractionButton.Name = "cmdEmmersGroveFractie"
        Me.CoarseFractionButton.Size = New System.Drawing.Size(159, 20)
        Me.CoarseFractionButton.TabIndex = 12
        Me.CoarseFractionButton.Text = "Emmers Grove Fractie"
        '
        'FineFractionButton
        '
        Me.FineFractionButton.Location = New System.Drawing.Point(72, 216)
        Me.FineFractionButton.Name = "cmdEmmersFijneFractie"
        Me.FineFractionButton.Size = New System.Drawing.Size(159, 20)
        Me.FineFractionButton.TabIndex = 11
        Me.FineFractionButton.Text = "Emmers Fijne Fractie"
        '
        'CollectSamplesButton
        '
        Me.CollectSamplesButton.Location = New System.Drawing.Point(72, 191)
        Me.CollectSamplesButton.Name = "cmdVerzamelMonsters"
        Me.CollectSamplesButton.Size = New System.Drawing.Size(159, 20)
        Me.CollectSamplesButton.TabIndex = 10
        Me.CollectSamplesButton.Text = "Verzamelmonsters"
        '
        'SoilCodeLabel
        '
        Me.SoilCodeLabel.Location = New System.Drawing.Point(131, 45)
        Me.SoilCodeLabel.Name = "lblGrondcode"
        Me.SoilCodeLabel.Size = New System.Drawing.Size(100, 16)
        Me.SoilCodeLabel.Text = "Waarde"
        '
        'SoilCodeCaptionLabel
        '
        Me.SoilCodeCaptionLabel.Location = New System.Drawing.Point(2, 45)
        Me.SoilCodeCaptionLabel.Name = "Label3"
        Me.SoilCodeCaptionLabel.Size = New System.Drawing.Size(145, 20)
        Me.SoilCodeCaptionLabel.Text = "Grondcode:"
        '
        'DepthRangeLabel
        '
        Me.DepthRangeLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DepthRangeLabel.Location = New System.Drawing.Point(168, 24)
        Me.DepthRangeLabel.Name = "lblDiepteVanTot"
        Me.DepthRangeLabel.Size = New System.Drawing.Size(71, 21)
        Me.DepthRangeLabel.Text = "diepte"
        '
        'TopDepthCaptionLabel
        '
        Me.TopDepthCaptionLabel.Location = New System.Drawing.Point(124, 24)
        Me.TopDepthCaptionLabel.Name = "Label15"
        Me.TopDepthCaptionLabel.Size = New System.Drawing.Size(48, 21)
        Me.TopDepthCaptionLabel.Text = "Laag en Bor Nr:"
        '
        'LayerNumberLabel
        '
        Me.LayerNumberLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LayerNumberLabel.Location = New System.Drawing.Point(104, 24)
        Me.LayerNumberLabel.Name = "lblLaagNummer"
        Me.LayerNumberLabel.Size = New System.Drawing.Size(25, 21)
        Me.LayerNumberLabel.Text = "Nr"
        '
        'ProbeNumberCaptionLabel
        '
        Me.ProbeNumberCaptionLabel.Location = New System.Drawing.Point(72, 24)
        Me.ProbeNumberCaptionLabel.Name = "Label4"
        Me.ProbeNumberCaptionLabel.Size = New System.Drawing.Size(36, 21)
        Me.ProbeNumberCaptionLabel.Text = "Boring:"
        '
        'BoringNumberLabel
        '
        Me.BoringNumberLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BoringNumberLabel.Location = New System.Drawing.Point(52, 24)
        Me.BoringNumberLabel.Name = "lblBoringNummer"
        Me.BoringNumberLabel.Size = New System.Drawing.Size(23, 21)
        Me.BoringNumberLabel.Text = "Nr"
        '
        'BoringNumberCaptionLabel
        '
        Me.BoringNumberCaptionLabel.Location = New System.Drawing.Point(2, 24)
        Me.BoringNumberCaptionLabel.Name = "Label2"
        Me.BoringNumberCaptionLabel.Size = New System.Drawing.Size(70, 21)
        Me.BoringNumberCaptionLabel.Text = "Laag:"
        '
        'TrenchDetailsButton
        '
        Me.TrenchDetailsButton.Location = New System.Drawing.Point(72, 166)
        Me.TrenchDetailsButton.Name = "cmdProefSleufDetails"
        Me.TrenchDetailsButton.Size = New System.Drawing.Size(159, 20)
        Me.TrenchDetailsButton.TabIndex = 5
        Me.TrenchDetailsButton.Text = "Kenmerken"
        '
        'NaturalInclusionsButton
        '
        Me.NaturalInclusionsButton.Location = New System.Drawing.Point(11, 66)
        Me.NaturalInclusionsButton.Name = "cmdNatuurlijkeBijmengingen"
        Me.NaturalInclusionsButton.Size = New System.Drawing.Size(220, 20)
        Me.NaturalInclusionsButton.TabIndex = 1
        Me.NaturalInclusionsButton.Text = "Natuurlijke bijm."
        '
        'AnomaliesButton
        '
        Me.AnomaliesButton.Location = New System.Drawing.Point(11, 116)
        Me.AnomaliesButton.Name = "cmdAfwijkingen"
        Me.AnomaliesButton.Size = New System.Drawing.Size(220, 20)
        Me.AnomaliesButton.TabIndex = 3
        Me.AnomaliesButton.Text = "Anomalieen"
        '
        'ColorOdorOilButton
        '
        Me.ColorOdorOilButton.Location = New System.Drawing.Point(11, 91)
        Me.ColorOdorOilButton.Name = "cmdKleurGeurEnOlie"
        Me.ColorOdorOilButton.Size = New System.Drawing.Size(220, 20)
        Me.ColorOdorOilButton.TabIndex = 2
        Me.ColorOdorOilButton.Text = "Kleur/Geur/Olie"
        '
        'LayerSamplesBarcodesButton
        '
        Me.LayerSamplesBarcodesButton.Location = New System.Drawing.Point(11, 141)
        Me.LayerSamplesBarcodesButton.Name = "cmdLaagMonstersEnBarcodes"
        Me.LayerSamplesBarcodesButton.Size = New System.Drawing.Size(220, 20)
        Me.LayerSamplesBarcodesButton.TabIndex = 4
        Me.LayerSamplesBarcodesButton.Text = "Laagmonsters"
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderLabel.Location = New System.Drawing.Point(36, 4)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(192, 20)
        Me.HeaderLabel.Text = "Laaggegevens"
        '
        'DepthCaptionLabel
        '
        Me.DepthCaptionLabel.Location = New System.Drawing.Point(8, 168)
        Me.DepthCaptionLabel.Name = "Label5"
        Me.DepthCaptionLabel.Size = New System.Drawing.Size(77, 20)
        Me.DepthCaptionLabel.Text = "Grondcode"
        '
        'DrillingMenuForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.mnuMenu
        Me.Name = "frm300"
        Me.Text = "Laag gegevens lijst"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents TrenchDetailsButton As System.Windows.Forms.Button
    Friend WithEvents NaturalInclusionsButton As System.Windows.Forms.Button
    Friend WithEvents AnomaliesButton As System.Windows.Forms.Button
    Friend WithEvents ColorOdorOilButton As System.Windows.Forms.Button
    Friend WithEvents LayerSamplesBarcodesButton As System.Windows.Forms.Button
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ReportsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ProjectMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DepthRangeLabel As System.Windows.Forms.Label
    Friend WithEvents TopDepthCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents LayerNumberLabel As System.Windows.Forms.Label
    Friend WithEvents ProbeNumberCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents BoringNumberLabel As System.Windows.Forms.Label
    Friend WithEvents BoringNumberCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SoilCodeLabel As System.Windows.Forms.Label
    Friend WithEvents SoilCodeCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents DepthCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents CollectSamplesButton As System.Windows.Forms.Button
    Friend WithEvents CoarseFractionButton As System.Windows.Forms.Button
    Friend WithEvents FineFractionButton As System.Windows.Forms.Button

End Class
End Namespace
