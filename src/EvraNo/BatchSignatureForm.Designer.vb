Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BatchSignatureForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Required by the Windows Form Designer
    'Do not modify using the code editor. You can modify it using the Windows Form Designer.  
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.NextMenuItem = New System.Windows.Forms.MenuItem()
        Me.SecondMenuItem = New System.Windows.Forms.MenuItem()
        Me.FirstMenuItem = New System.Windows.Forms.MenuItem()
        Me.RemoveProjectLeaderSignMenuItem = New System.Windows.Forms.MenuItem()
        Me.RemoveSampleTakerSignMenuItem = New System.Windows.Forms.MenuItem()
        Me.ThirdMenuItem = New System.Windows.Forms.MenuItem()
        Me.SaveFileMenuItem = New System.Windows.Forms.MenuItem()
        Me.BackgroundTab3Panel = New System.Windows.Forms.Panel()
        Me.SampleTakerSignButton = New System.Windows.Forms.Button()
        Me.SampleTakerDateCoverButton = New System.Windows.Forms.Button()
        Me.SampleTakerDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SampleTakerNameLabel = New System.Windows.Forms.Label()
        Me.ProjectLeaderSignButton = New System.Windows.Forms.Button()
        Me.ProjectLeaderDateCoverButton = New System.Windows.Forms.Button()
        Me.SampleTakerDateLabel = New System.Windows.Forms.Label()
        Me.ProjectLeaderDateLabel = New System.Windows.Forms.Label()
        Me.ProjectLeaderDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SignatureCaptionLabel = New System.Windows.Forms.Label()
        Me.SignatureInfoLabel = New System.Windows.Forms.Label()
        Me.BatchNameLabel = New System.Windows.Forms.Label()
        Me.Tab3NameLabel = New System.Windows.Forms.Label()
        Me.BatchIdLabel = New System.Windows.Forms.Label()
        Me.DateCaptionLabel = New System.Windows.Forms.Label()
        Me.ProjectLeaderCaptionLabel = New System.Windows.Forms.Label()
        Me.ProjectLeaderNameLabel = New System.Windows.Forms.Label()
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BackgroundTab3Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.NextMenuItem)
        Me.MainMenu1.MenuItems.Add(Me.SecondMenuItem)
        '
        'NextMenuItem
        '
        Me.NextMenuItem.Text = "Menu"
        '
        'SecondMenuItem
        '
        Me.SecondMenuItem.MenuItems.Add(Me.FirstMenuItem)
        Me.SecondMenuItem.MenuItems.Add(Me.ThirdMenuItem)
        Me.SecondMenuItem.Text = "Controle-beheer"
        '
        'FirstMenuItem
        '
        Me.FirstMenuItem.MenuItems.Add(Me.RemoveProjectLeaderSignMenuItem)
        Me.FirstMenuItem.MenuItems.Add(Me.RemoveSampleTakerSignMenuItem)
        Me.FirstMenuItem.Text = "Verwijderen"
        '
        'RemoveProjectLeaderSignMenuItem
        '
        Me.RemoveProjectLeaderSignMenuItem.Text = "Paraaf projectleider"
        '
        'RemoveSampleTakerSignMenuItem
        '
        Me.RemoveSampleTakerSignMenuItem.Text = "Paraaf monsternemer"
        '
        'ThirdMenuItem
        '
        Me.ThirdMenuItem.MenuItems.Add(Me.SaveFileMenuItem)
        Me.ThirdMenuItem.Text = "Menu LANNEVAN-formulieren"
        '
        'SaveFileMenuItem
        '
        Me.SaveFileMenuItem.Text = "Bestand opslaan"
        '
        'BackgroundTab3Panel
        '
        Me.BackgroundTab3Panel.Controls.Add(Me.SampleTakerSignButton)
        Me.BackgroundTab3Panel.Controls.Add(Me.SampleTakerDateCoverButton)
        Me.BackgroundTab3Panel.Controls.Add(Me.SampleTakerDatePicker)
        Me.BackgroundTab3Panel.Controls.Add(Me.SampleTakerNameLabel)
        Me.BackgroundTab3Panel.Controls.Add(Me.ProjectLeaderSignButton)
        Me.BackgroundTab3Panel.Controls.Add(Me.ProjectLeaderDateCoverButton)
        Me.BackgroundTab3Panel.Controls.Add(Me.SampleTakerDateLabel)
        Me.BackgroundTab3Panel.Controls.Add(Me.ProjectLeaderDateLabel)
        Me.BackgroundTab3Panel.Controls.Add(Me.ProjectLeaderDatePicker)
        Me.BackgroundTab3Panel.Controls.Add(Me.SignatureCaptionLabel)
        Me.BackgroundTab3Panel.Controls.Add(Me.SignatureInfoLabel)
        Me.BackgroundTab3Panel.Controls.Add(Me.BatchNameLabel)
        Me.BackgroundTab3Panel.Controls.Add(Me.Tab3NameLabel)
        Me.BackgroundTab3Panel.Controls.Add(Me.BatchIdLabel)
        Me.BackgroundTab3Panel.Controls.Add(Me.DateCaptionLabel)
        Me.BackgroundTab3Panel.Controls.Add(Me.ProjectLeaderCaptionLabel)
        Me.BackgroundTab3Panel.Controls.Add(Me.ProjectLeaderNameLabel)
        Me.BackgroundTab3Panel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundTab3Panel.Name = "pnlAchtergrondTab3"
        Me.BackgroundTab3Panel.Size = New System.Drawing.Size(240, 265)
        '
        'SampleTakerSignButton
        '
        Me.SampleTakerSignButton.Location = New System.Drawing.Point(89, 110)
        Me.SampleTakerSignButton.Name = "cmdToonHandtekeningMonsternemer1"
        Me.SampleTakerSignButton.Size = New System.Drawing.Size(18, 20)
        Me.SampleTakerSignButton.TabIndex = 1078
        Me.SampleTakerSignButton.Text = "N"
        Me.SampleTakerSignButton.Visible = False
        '
        'SampleTakerDateCoverButton
        '
        Me.SampleTakerDateCoverButton.BackColor = System.Drawing.Color.White
        Me.SampleTakerDateCoverButton.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SampleTakerDateCoverButton.Location = New System.Drawing.Point(106, 110)
        Me.SampleTakerDateCoverButton.Name = "cmdMonsternemer1TekendatumCover"
        Me.SampleTakerDateCoverButton.Size = New System.Drawing.Size(127, 22)
        Me.SampleTakerDateCoverButton.TabIndex = 17
        Me.SampleTakerDateCoverButton.Text = "Klik om te paraferen"
        '
        'SampleTakerDatePicker
        '
        Me.SampleTakerDatePicker.CustomFormat = "dd-MM-yyyy"
        Me.SampleTakerDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.SampleTakerDatePicker.Location = New System.Drawing.Point(106, 110)
        Me.SampleTakerDatePicker.Name = "dtpMonsternemer1Tekendatum"
        Me.SampleTakerDatePicker.Size = New System.Drawing.Size(127, 22)
        Me.SampleTakerDatePicker.TabIndex = 1024
        '
        'SampleTakerNameLabel
        '
        Me.SampleTakerNameLabel.Location = New System.Drawing.Point(107, 92)
        Me.SampleTakerNameLabel.Name = "lblMonsternemer1"
        Me.SampleTakerNameLabel.Size = New System.Drawing.Size(97, 20)
        Me.SampleTakerNameLabel.Text = "Naam Label19"
        '
        'ProjectLeaderSignButton
        '
        Me.ProjectLeaderSignButton.Location = New System.Drawing.Point(89, 59)
        Me.ProjectLeaderSignButton.Name = "cmdToonHandtekeningProjectleider"
        Me.ProjectLeaderSignButton.Size = New System.Drawing.Size(18, 20)
        Me.ProjectLeaderSignButton.TabIndex = 1077
        Me.ProjectLeaderSignButton.Text = "N"
        Me.ProjectLeaderSignButton.Visible = False
        '
        'ProjectLeaderDateCoverButton
        '
        Me.ProjectLeaderDateCoverButton.BackColor = System.Drawing.Color.White
        Me.ProjectLeaderDateCoverButton.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ProjectLeaderDateCoverButton.Location = New System.Drawing.Point(106, 59)
        Me.ProjectLeaderDateCoverButton.Name = "cmdProjectleiderTekendatumCover"
        Me.ProjectLeaderDateCoverButton.Size = New System.Drawing.Size(127, 22)
        Me.ProjectLeaderDateCoverButton.TabIndex = 15
        Me.ProjectLeaderDateCoverButton.Text = "Klik om te paraferen"
        '
        'SampleTakerDateLabel
        '
        Me.SampleTakerDateLabel.Location = New System.Drawing.Point(3, 113)
        Me.SampleTakerDateLabel.Name = "Label26"
        Me.SampleTakerDateLabel.Size = New System.Drawing.Size(97, 20)
        Me.SampleTakerDateLabel.Text = "Monsternemer:"
        '
        'ProjectLeaderDateLabel
        '
        Me.ProjectLeaderDateLabel.Location = New System.Drawing.Point(4, 93)
        Me.ProjectLeaderDateLabel.Name = "Label28"
        Me.ProjectLeaderDateLabel.Size = New System.Drawing.Size(97, 20)
        Me.ProjectLeaderDateLabel.Text = "Naam Label19"
        '
        'ProjectLeaderDatePicker
        '
        Me.ProjectLeaderDatePicker.CustomFormat = "dd-MM-yyyy"
        Me.ProjectLeaderDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ProjectLeaderDatePicker.Location = New System.Drawing.Point(106, 59)
        Me.ProjectLeaderDatePicker.Name = "dtpProjectleiderTekendatum"
        Me.ProjectLeaderDatePicker.Size = New System.Drawing.Size(127, 22)
        Me.ProjectLeaderDatePicker.TabIndex = 15
        '
        'SignatureCaptionLabel
        '
        Me.SignatureCaptionLabel.Location = New System.Drawing.Point(3, 62)
        Me.SignatureCaptionLabel.Name = "Label23"
        Me.SignatureCaptionLabel.Size = New System.Drawing.Size(97, 20)
        Me.SignatureCaptionLabel.Text = "Projectleider:"
        '
        'SignatureInfoLabel
        '
        Me.SignatureInfoLabel.Location = New System.Drawing.Point(4, 40)
        Me.SignatureInfoLabel.Name = "Label54"
        Me.SignatureInfoLabel.Size = New System.Drawing.Size(97, 20)
        Me.SignatureInfoLabel.Text = "Monsternemer:"
        '
        'BatchNameLabel
        '
        Me.BatchNameLabel.Location = New System.Drawing.Point(89, 2)
        Me.BatchNameLabel.Name = "lblTab3Naam"
        Me.BatchNameLabel.Size = New System.Drawing.Size(92, 16)
        Me.BatchNameLabel.Text = "Naam:"
        '
        'Tab3NameLabel
        '
        Me.Tab3NameLabel.Location = New System.Drawing.Point(48, 2)
        Me.Tab3NameLabel.Name = "Label20"
        Me.Tab3NameLabel.Size = New System.Drawing.Size(49, 16)
        Me.Tab3NameLabel.Text = "ID:"
        '
        'BatchIdLabel
        '
        Me.BatchIdLabel.Location = New System.Drawing.Point(25, 2)
        Me.BatchIdLabel.Name = "lblPartijkeuringID"
        Me.BatchIdLabel.Size = New System.Drawing.Size(25, 16)
        Me.BatchIdLabel.Text = "Tab:"
        '
        'DateCaptionLabel
        '
        Me.DateCaptionLabel.Location = New System.Drawing.Point(4, 2)
        Me.DateCaptionLabel.Name = "Label42"
        Me.DateCaptionLabel.Size = New System.Drawing.Size(25, 16)
        Me.DateCaptionLabel.Text = "Tab:"
        '
        'ProjectLeaderCaptionLabel
        '
        Me.ProjectLeaderCaptionLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ProjectLeaderCaptionLabel.Location = New System.Drawing.Point(4, 20)
        Me.ProjectLeaderCaptionLabel.Name = "Label49"
        Me.ProjectLeaderCaptionLabel.Size = New System.Drawing.Size(229, 20)
        Me.ProjectLeaderCaptionLabel.Text = "Paraaf tekendatum Monsternemers"
        '
        'ProjectLeaderNameLabel
        '
        Me.ProjectLeaderNameLabel.Location = New System.Drawing.Point(107, 40)
        Me.ProjectLeaderNameLabel.Name = "lblProjectleider"
        Me.ProjectLeaderNameLabel.Size = New System.Drawing.Size(97, 20)
        Me.ProjectLeaderNameLabel.Text = "Monsternemer"
        '
        'BatchSignatureForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundTab3Panel)
        Me.Menu = Me.MainMenu1
        Me.Name = "frm59"
        Me.Text = "Paraaf tekendatum"
        Me.BackgroundTab3Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents BackgroundTab3Panel As System.Windows.Forms.Panel
    Friend WithEvents SampleTakerSignButton As System.Windows.Forms.Button
    Friend WithEvents ProjectLeaderSignButton As System.Windows.Forms.Button
    Friend WithEvents SampleTakerDateCoverButton As System.Windows.Forms.Button
    Friend WithEvents ProjectLeaderDateCoverButton As System.Windows.Forms.Button
    Friend WithEvents SampleTakerDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SampleTakerDateLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectLeaderDateLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectLeaderDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SignatureCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SignatureInfoLabel As System.Windows.Forms.Label
    Friend WithEvents BatchNameLabel As System.Windows.Forms.Label
    Friend WithEvents Tab3NameLabel As System.Windows.Forms.Label
    Friend WithEvents BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents DateCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectLeaderCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectLeaderNameLabel As System.Windows.Forms.Label
    Friend WithEvents NextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SecondMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ThirdMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SampleTakerNameLabel As System.Windows.Forms.Label
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents FirstMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents RemoveProjectLeaderSignMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents RemoveSampleTakerSignMenuItem As System.Windows.Forms.MenuItem
End Class
End Namespace
