Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LevelingVolumeForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Private MainMenu1 As System.Windows.Forms.MainMenu

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.cmdToevoegen = New System.Windows.Forms.MenuItem
        Me.cmdMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.cmdNieuweVolumeMeting = New System.Windows.Forms.MenuItem
        Me.cmdVerwijderDezeVolumemeting = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.cmdToonDeHeleTekstVanDezeRegel = New System.Windows.Forms.MenuItem
        Me.cmdBewerkDeLaatsteRegel = New System.Windows.Forms.MenuItem
        Me.cmdVerwijderDezeRegel = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.cmdBestandOpslaan = New System.Windows.Forms.MenuItem
        Me.LocalSIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.pnlAchtergrond = New System.Windows.Forms.Panel
        Me.txtHoek = New System.Windows.Forms.TextBox
        Me.txtBovendraad = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtOnderdraad = New System.Windows.Forms.TextBox
        Me.lblDieptem = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtHoekDec = New System.Windows.Forms.TextBox
        Me.lblAfstandEnHoogte = New System.Windows.Forms.Label
        Me.txtNoordOp = New System.Windows.Forms.TextBox
        Me.txtNoordOpDec = New System.Windows.Forms.TextBox
        Me.DecimalSeparatorLabel = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdGradenGons = New System.Windows.Forms.Button
        Me.GroundLevelLabel = New System.Windows.Forms.Label
        Me.GroundLevelCheckBox = New System.Windows.Forms.CheckBox
        Me.GroundLevelCaptionLabel = New System.Windows.Forms.Label
        Me.LevelNumberLabel = New System.Windows.Forms.Label
        Me.EntryLabel = New System.Windows.Forms.Label
        Me.VolumeNameTextBox = New System.Windows.Forms.TextBox
        Me.VolumeIdComboBox = New System.Windows.Forms.ComboBox
        Me.VolumeIdCaptionLabel = New System.Windows.Forms.Label
        Me.VolumeNameCaptionLabel = New System.Windows.Forms.Label
        Me.SlashLabel = New System.Windows.Forms.Label
        Me.PerformedLevelingsListBox = New System.Windows.Forms.ListBox
        Me.PerformedLabel = New System.Windows.Forms.Label
        Me.LowerThreadLabel = New System.Windows.Forms.Label
        Me.pnlAchtergrond.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.cmdToevoegen)
        Me.MainMenu1.MenuItems.Add(Me.cmdMenu)
        '
        'cmdToevoegen
        '
        Me.cmdToevoegen.Text = "Volume meting"
        '
        'cmdMenu
        '
        Me.cmdMenu.MenuItems.Add(Me.MenuItem1)
        Me.cmdMenu.MenuItems.Add(Me.MenuItem2)
        Me.cmdMenu.MenuItems.Add(Me.MenuItem3)
        Me.cmdMenu.Text = "Water pass."
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.cmdNieuweVolumeMeting)
        Me.MenuItem1.MenuItems.Add(Me.cmdVerwijderDezeVolumemeting)
        Me.MenuItem1.Text = "Nieuwe Volume meting"
        '
        'cmdNieuweVolumeMeting
        '
        Me.cmdNieuweVolumeMeting.Text = "Volume meting"
        '
        'cmdVerwijderDezeVolumemeting
        '
        Me.cmdVerwijderDezeVolumemeting.Text = "Verwijder deze"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.cmdToonDeHeleTekstVanDezeRegel)
        Me.MenuItem2.MenuItems.Add(Me.cmdBewerkDeLaatsteRegel)
        Me.MenuItem2.MenuItems.Add(Me.cmdVerwijderDezeRegel)
        Me.MenuItem2.Text = "Volume meting"
        '
        'cmdToonDeHeleTekstVanDezeRegel
        '
        Me.cmdToonDeHeleTekstVanDezeRegel.Text = "Toon uitgevoerde waterpassing"
        '
        'cmdBewerkDeLaatsteRegel
        '
        Me.cmdBewerkDeLaatsteRegel.Text = "Raai"
        '
        'cmdVerwijderDezeRegel
        '
        Me.cmdVerwijderDezeRegel.Text = "Verwijderen"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.cmdBestandOpslaan)
        Me.MenuItem3.Text = "Verwijderen"
        '
        'cmdBestandOpslaan
        '
        Me.cmdBestandOpslaan.Text = "Verwijder laatste"
        '
        'pnlAchtergrond
        '
        Me.pnlAchtergrond.Controls.Add(Me.txtHoek)
        Me.pnlAchtergrond.Controls.Add(Me.txtBovendraad)
        Me.pnlAchtergrond.Controls.Add(Me.Label11)
        Me.pnlAchtergrond.Controls.Add(Me.txtOnderdraad)
        Me.pnlAchtergrond.Controls.Add(Me.lblDieptem)
        Me.pnlAchtergrond.Controls.Add(Me.Label14)
        Me.pnlAchtergrond.Controls.Add(Me.txtHoekDec)
        Me.pnlAchtergrond.Controls.Add(Me.lblAfstandEnHoogte)
        Me.pnlAchtergrond.Controls.Add(Me.txtNoordOp)
        Me.pnlAchtergrond.Controls.Add(Me.txtNoordOpDec)
        Me.pnlAchtergrond.Controls.Add(Me.DecimalSeparatorLabel)
        Me.pnlAchtergrond.Controls.Add(Me.Label7)
        Me.pnlAchtergrond.Controls.Add(Me.cmdGradenGons)
        Me.pnlAchtergrond.Controls.Add(Me.GroundLevelLabel)
        Me.pnlAchtergrond.Controls.Add(Me.GroundLevelCheckBox)
        Me.pnlAchtergrond.Controls.Add(Me.GroundLevelCaptionLabel)
        Me.pnlAchtergrond.Controls.Add(Me.LevelNumberLabel)
        Me.pnlAchtergrond.Controls.Add(Me.EntryLabel)
        Me.pnlAchtergrond.Controls.Add(Me.VolumeNameTextBox)
        Me.pnlAchtergrond.Controls.Add(Me.VolumeIdComboBox)
        Me.pnlAchtergrond.Controls.Add(Me.VolumeIdCaptionLabel)
        Me.pnlAchtergrond.Controls.Add(Me.VolumeNameCaptionLabel)
        Me.pnlAchtergrond.Controls.Add(Me.SlashLabel)
        Me.pnlAchtergrond.Controls.Add(Me.PerformedLevelingsListBox)
        Me.pnlAchtergrond.Controls.Add(Me.PerformedLabel)
        Me.pnlAchtergrond.Controls.Add(Me.LowerThreadLabel)
        Me.pnlAchtergrond.Location = New System.Drawing.Point(0, 0)
        Me.pnlAchtergrond.Name = "pnlAchtergrond"
        Me.pnlAchtergrond.Size = New System.Drawing.Size(240, 268)
        '
        'txtHoek
        '
        Me.txtHoek.Location = New System.Drawing.Point(85, 90)
        Me.txtHoek.MaxLength = 3
        Me.txtHoek.Multiline = True
        Me.txtHoek.Name = "txtHoek"
        Me.txtHoek.Size = New System.Drawing.Size(37, 21)
        Me.txtHoek.TabIndex = 9
        Me.txtHoek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHoek.WordWrap = False
        '
        'txtBovendraad
        '
        Me.txtBovendraad.Location = New System.Drawing.Point(85, 70)
        Me.txtBovendraad.MaxLength = 4
        Me.txtBovendraad.Multiline = True
        Me.txtBovendraad.Name = "txtBovendraad"
        Me.txtBovendraad.Size = New System.Drawing.Size(37, 21)
        Me.txtBovendraad.TabIndex = 7
        Me.txtBovendraad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(44, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 21)
        Me.Label11.Text = "B"
        '
        'txtOnderdraad
        '
        Me.txtOnderdraad.Location = New System.Drawing.Point(173, 70)
        Me.txtOnderdraad.MaxLength = 4
        Me.txtOnderdraad.Multiline = True
        Me.txtOnderdraad.Name = "txtOnderdraad"
        Me.txtOnderdraad.Size = New System.Drawing.Size(37, 21)
        Me.txtOnderdraad.TabIndex = 8
        Me.txtOnderdraad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDieptem
        '
        Me.lblDieptem.Location = New System.Drawing.Point(211, 73)
        Me.lblDieptem.Name = "lblDieptem"
        Me.lblDieptem.Size = New System.Drawing.Size(25, 22)
        Me.lblDieptem.Text = "OD"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(1, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 21)
        Me.Label14.Text = "Afst: "
        '
        'txtHoekDec
        '
        Me.txtHoekDec.Location = New System.Drawing.Point(125, 90)
        Me.txtHoekDec.MaxLength = 1
        Me.txtHoekDec.Multiline = True
        Me.txtHoekDec.Name = "txtHoekDec"
        Me.txtHoekDec.Size = New System.Drawing.Size(17, 21)
        Me.txtHoekDec.TabIndex = 10
        '
        'lblAfstandEnHoogte
        '
        Me.lblAfstandEnHoogte.Location = New System.Drawing.Point(1, 114)
        Me.lblAfstandEnHoogte.Name = "lblAfstandEnHoogte"
        Me.lblAfstandEnHoogte.Size = New System.Drawing.Size(236, 21)
        Me.lblAfstandEnHoogte.Text = "lblAfstandEnHoogte"
        Me.lblAfstandEnHoogte.Visible = False
        '
        'txtNoordOp
        '
        Me.txtNoordOp.Location = New System.Drawing.Point(91, 26)
        Me.txtNoordOp.MaxLength = 3
        Me.txtNoordOp.Multiline = True
        Me.txtNoordOp.Name = "txtNoordOp"
        Me.txtNoordOp.Size = New System.Drawing.Size(44, 21)
        Me.txtNoordOp.TabIndex = 3
        Me.txtNoordOp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNoordOp.WordWrap = False
        '
        'txtNoordOpDec
        '
        Me.txtNoordOpDec.Location = New System.Drawing.Point(139, 26)
        Me.txtNoordOpDec.MaxLength = 1
        Me.txtNoordOpDec.Multiline = True
        Me.txtNoordOpDec.Name = "txtNoordOpDec"
        Me.txtNoordOpDec.Size = New System.Drawing.Size(17, 21)
        Me.txtNoordOpDec.TabIndex = 4
        '
        'DecimalSeparatorLabel
        '
        Me.DecimalSeparatorLabel.Location = New System.Drawing.Point(134, 28)
        Me.DecimalSeparatorLabel.Name = "Label8"
        Me.DecimalSeparatorLabel.Size = New System.Drawing.Size(10, 20)
        Me.DecimalSeparatorLabel.Text = "."
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(1, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 21)
        Me.Label7.Text = "Op- noordhoek"
        '
        'cmdGradenGons
        '
        Me.cmdGradenGons.Location = New System.Drawing.Point(169, 29)
        Me.cmdGradenGons.Name = "cmdGradenGons"
        Me.cmdGradenGons.Size = New System.Drawing.Size(55, 15)
        Me.cmdGradenGons.TabIndex = 5
        Me.cmdGradenGons.Text = "Grader"
        '
        'GroundLevelLabel
        '
        Me.GroundLevelLabel.Location = New System.Drawing.Point(1, 93)
        Me.GroundLevelLabel.Name = "Label3"
        Me.GroundLevelLabel.Size = New System.Drawing.Size(89, 21)
        Me.GroundLevelLabel.Text = "Hoek:"
        '
        'GroundLevelCheckBox
        '
        Me.GroundLevelCheckBox.Location = New System.Drawing.Point(187, 50)
        Me.GroundLevelCheckBox.Name = "chkMaaiveld"
        Me.GroundLevelCheckBox.Size = New System.Drawing.Size(27, 20)
        Me.GroundLevelCheckBox.TabIndex = 6
        '
        'GroundLevelCaptionLabel
        '
        Me.GroundLevelCaptionLabel.Location = New System.Drawing.Point(127, 52)
        Me.GroundLevelCaptionLabel.Name = "Label2"
        Me.GroundLevelCaptionLabel.Size = New System.Drawing.Size(65, 21)
        Me.GroundLevelCaptionLabel.Text = "Maaiveld"
        '
        'LevelNumberLabel
        '
        Me.LevelNumberLabel.Location = New System.Drawing.Point(98, 52)
        Me.LevelNumberLabel.Name = "lblWaterpassingNr"
        Me.LevelNumberLabel.Size = New System.Drawing.Size(35, 20)
        Me.LevelNumberLabel.Text = "1"
        '
        'EntryLabel
        '
        Me.EntryLabel.Location = New System.Drawing.Point(1, 52)
        Me.EntryLabel.Name = "Label12"
        Me.EntryLabel.Size = New System.Drawing.Size(89, 21)
        Me.EntryLabel.Text = "Water pass. nr:"
        '
        'VolumeNameTextBox
        '
        Me.VolumeNameTextBox.Location = New System.Drawing.Point(147, 2)
        Me.VolumeNameTextBox.Name = "txtNaam"
        Me.VolumeNameTextBox.Size = New System.Drawing.Size(91, 21)
        Me.VolumeNameTextBox.TabIndex = 2
        '
        'VolumeIdComboBox
        '
        Me.VolumeIdComboBox.Location = New System.Drawing.Point(50, 2)
        Me.VolumeIdComboBox.Name = "cboVolumeID"
        Me.VolumeIdComboBox.Size = New System.Drawing.Size(52, 22)
        Me.VolumeIdComboBox.TabIndex = 1
        '
        'VolumeIdCaptionLabel
        '
        Me.VolumeIdCaptionLabel.Location = New System.Drawing.Point(107, 4)
        Me.VolumeIdCaptionLabel.Name = "Label51"
        Me.VolumeIdCaptionLabel.Size = New System.Drawing.Size(49, 21)
        Me.VolumeIdCaptionLabel.Text = "Naam"
        '
        'VolumeNameCaptionLabel
        '
        Me.VolumeNameCaptionLabel.Location = New System.Drawing.Point(1, 5)
        Me.VolumeNameCaptionLabel.Name = "Label13"
        Me.VolumeNameCaptionLabel.Size = New System.Drawing.Size(56, 21)
        Me.VolumeNameCaptionLabel.Text = "Nr: "
        '
        'SlashLabel
        '
        Me.SlashLabel.Location = New System.Drawing.Point(120, 92)
        Me.SlashLabel.Name = "Label17"
        Me.SlashLabel.Size = New System.Drawing.Size(10, 20)
        Me.SlashLabel.Text = "°"
        '
        'PerformedLevelingsListBox
        '
        Me.PerformedLevelingsListBox.Location = New System.Drawing.Point(2, 149)
        Me.PerformedLevelingsListBox.Name = "lboUitgevoerdeWaterpassingen"
        Me.PerformedLevelingsListBox.Size = New System.Drawing.Size(236, 114)
        Me.PerformedLevelingsListBox.TabIndex = 11
        '
        'PerformedLabel
        '
        Me.PerformedLabel.Location = New System.Drawing.Point(1, 133)
        Me.PerformedLabel.Name = "Label6"
        Me.PerformedLabel.Size = New System.Drawing.Size(214, 21)
        Me.PerformedLabel.Text = "Uitgevoerde waterpassingen"
        '
        'LowerThreadLabel
        '
        Me.LowerThreadLabel.Location = New System.Drawing.Point(132, 73)
        Me.LowerThreadLabel.Name = "Label16"
        Me.LowerThreadLabel.Size = New System.Drawing.Size(43, 21)
        Me.LowerThreadLabel.Text = "Dieptem"
        '
        'LevelingVolumeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlAchtergrond)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmW2"
        Me.Text = "Volume meting"
        Me.pnlAchtergrond.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdToevoegen As System.Windows.Forms.MenuItem
    Friend WithEvents cmdMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdNieuweVolumeMeting As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerwijderDezeVolumemeting As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdToonDeHeleTekstVanDezeRegel As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBewerkDeLaatsteRegel As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerwijderDezeRegel As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBestandOpslaan As System.Windows.Forms.MenuItem
    Friend WithEvents LocalSIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents txtHoek As System.Windows.Forms.TextBox
    Friend WithEvents txtBovendraad As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtOnderdraad As System.Windows.Forms.TextBox
    Friend WithEvents lblDieptem As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtHoekDec As System.Windows.Forms.TextBox
    Friend WithEvents lblAfstandEnHoogte As System.Windows.Forms.Label
    Friend WithEvents txtNoordOp As System.Windows.Forms.TextBox
    Friend WithEvents txtNoordOpDec As System.Windows.Forms.TextBox
    Friend WithEvents DecimalSeparatorLabel As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdGradenGons As System.Windows.Forms.Button
    Friend WithEvents GroundLevelLabel As System.Windows.Forms.Label
    Friend WithEvents GroundLevelCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroundLevelCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents LevelNumberLabel As System.Windows.Forms.Label
    Friend WithEvents EntryLabel As System.Windows.Forms.Label
    Friend WithEvents VolumeNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VolumeIdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents VolumeIdCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents VolumeNameCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SlashLabel As System.Windows.Forms.Label
    Friend WithEvents PerformedLevelingsListBox As System.Windows.Forms.ListBox
    Friend WithEvents PerformedLabel As System.Windows.Forms.Label
    Friend WithEvents LowerThreadLabel As System.Windows.Forms.Label
End Class
End Namespace
