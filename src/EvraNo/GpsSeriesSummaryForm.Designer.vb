Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GpsSeriesSummaryForm
    Inherits System.Windows.Forms.Form

    'Form overschrijft de dispose-methode om de componentlijst te reinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Vereist door de Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private MainMenu1 As System.Windows.Forms.MainMenu

    'OPMERKING: de volgende procedure is vereist door de Windows Form Designer
    'Kan worden gewijzigd in de Windows Form Designer. 
    'Gebruik de code-editor niet om deze te wijzigen.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GpsSeriesSummaryForm))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.NextMenuItem = New System.Windows.Forms.MenuItem()
        Me.MainMenuItem = New System.Windows.Forms.MenuItem()
        Me.OptionsMenuItem = New System.Windows.Forms.MenuItem()
        Me.EditGpsLocationMenuItem = New System.Windows.Forms.MenuItem()
        Me.DisplayMenuItem = New System.Windows.Forms.MenuItem()
        Me.ShowAllLocationsFullTextMenuItem = New System.Windows.Forms.MenuItem()
        Me.ExportMenuItem = New System.Windows.Forms.MenuItem()
        Me.ShowSelectedLocationsFullTextMenuItem = New System.Windows.Forms.MenuItem()
        Me.GpsSettingsMenuItem = New System.Windows.Forms.MenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem()
        Me.GpsGraphicViewMenuItem = New System.Windows.Forms.MenuItem()
        Me.FormMenuItem = New System.Windows.Forms.MenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem()
        Me.BackgroundPanel = New System.Windows.Forms.Panel()
        Me.CorrectedButton = New System.Windows.Forms.Button()
        Me.StopButton = New System.Windows.Forms.Button()
        Me.GpsMeasurementsButton = New System.Windows.Forms.Button()
        Me.IjkLocationComboBox = New System.Windows.Forms.ComboBox()
        Me.LocationLabel = New System.Windows.Forms.Label()
        Me.DownPictureBox = New System.Windows.Forms.PictureBox()
        Me.UpPictureBox = New System.Windows.Forms.PictureBox()
        Me.UpUpPictureBox = New System.Windows.Forms.PictureBox()
        Me.DownDownPictureBox = New System.Windows.Forms.PictureBox()
        Me.SelectedLocationsListBox = New System.Windows.Forms.ListBox()
        Me.AllLocationsListBox = New System.Windows.Forms.ListBox()
        Me.MeetitemComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectionLabel = New System.Windows.Forms.Label()
        Me.AllLocationsLabel = New System.Windows.Forms.Label()
        Me.SelectedLocationsLabel = New System.Windows.Forms.Label()
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenu()
        Me.ValidationMenuItem = New System.Windows.Forms.MenuItem()
        Me.ReportMenuItem = New System.Windows.Forms.MenuItem()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.NextMenuItem)
        Me.MainMenu1.MenuItems.Add(Me.MainMenuItem)
        '
        'NextMenuItem
        '
        Me.NextMenuItem.Text = "Bestand"
        '
        'MainMenuItem
        '
        Me.MainMenuItem.MenuItems.Add(Me.OptionsMenuItem)
        Me.MainMenuItem.MenuItems.Add(Me.DisplayMenuItem)
        Me.MainMenuItem.MenuItems.Add(Me.ExportMenuItem)
        Me.MainMenuItem.MenuItems.Add(Me.GpsSettingsMenuItem)
        Me.MainMenuItem.MenuItems.Add(Me.HelpMenuItem)
        Me.MainMenuItem.MenuItems.Add(Me.FormMenuItem)
        Me.MainMenuItem.Text = "Drop menu"
        '
        'OptionsMenuItem
        '
        Me.OptionsMenuItem.MenuItems.Add(Me.EditGpsLocationMenuItem)
        Me.OptionsMenuItem.Text = "Menu"
        '
        'EditGpsLocationMenuItem
        '
        Me.EditGpsLocationMenuItem.Text = "Bewerk &IJkLocatie"
        '
        'DisplayMenuItem
        '
        Me.DisplayMenuItem.MenuItems.Add(Me.ShowAllLocationsFullTextMenuItem)
        Me.DisplayMenuItem.Text = "GPS Module"
        '
        'ShowAllLocationsFullTextMenuItem
        '
        Me.ShowAllLocationsFullTextMenuItem.Text = "Toon de hele tekst (alle locaties)"
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.MenuItems.Add(Me.ShowSelectedLocationsFullTextMenuItem)
        Me.ExportMenuItem.Text = "melding Alle Locaties 0_0"
        '
        'ShowSelectedLocationsFullTextMenuItem
        '
        Me.ShowSelectedLocationsFullTextMenuItem.Text = "Toon de hele tekst (geselecteerde locaties)"
        '
        'GpsSettingsMenuItem
        '
        Me.GpsSettingsMenuItem.Text = "GPS Settings"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.MenuItems.Add(Me.GpsGraphicViewMenuItem)
        Me.HelpMenuItem.Text = "GPS meten"
        '
        'GpsGraphicViewMenuItem
        '
        Me.GpsGraphicViewMenuItem.Text = "Grafische weergave Calibratie Punten"
        '
        'FormMenuItem
        '
        Me.FormMenuItem.MenuItems.Add(Me.SaveMenuItem)
        Me.FormMenuItem.Text = "Afbeeldingslocatie 2"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Text = "Bestand opslaan"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundPanel.Controls.Add(Me.CorrectedButton)
        Me.BackgroundPanel.Controls.Add(Me.StopButton)
        Me.BackgroundPanel.Controls.Add(Me.GpsMeasurementsButton)
        Me.BackgroundPanel.Controls.Add(Me.IjkLocationComboBox)
        Me.BackgroundPanel.Controls.Add(Me.LocationLabel)
        Me.BackgroundPanel.Controls.Add(Me.DownPictureBox)
        Me.BackgroundPanel.Controls.Add(Me.UpPictureBox)
        Me.BackgroundPanel.Controls.Add(Me.UpUpPictureBox)
        Me.BackgroundPanel.Controls.Add(Me.DownDownPictureBox)
        Me.BackgroundPanel.Controls.Add(Me.SelectedLocationsListBox)
        Me.BackgroundPanel.Controls.Add(Me.AllLocationsListBox)
        Me.BackgroundPanel.Controls.Add(Me.MeetitemComboBox)
        Me.BackgroundPanel.Controls.Add(Me.SelectionLabel)
        Me.BackgroundPanel.Controls.Add(Me.AllLocationsLabel)
        Me.BackgroundPanel.Controls.Add(Me.SelectedLocationsLabel)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'CorrectedButton
        '
        Me.CorrectedButton.Location = New System.Drawing.Point(144, 137)
        Me.CorrectedButton.Name = "cmdGecorrigeerd"
        Me.CorrectedButton.Size = New System.Drawing.Size(94, 20)
        Me.CorrectedButton.TabIndex = 24
        Me.CorrectedButton.Text = "Back..."
        Me.CorrectedButton.Visible = False
        '
        'StopButton
        '
        Me.StopButton.Location = New System.Drawing.Point(177, 49)
        Me.StopButton.Name = "cmdStop"
        Me.StopButton.Size = New System.Drawing.Size(44, 20)
        Me.StopButton.TabIndex = 15
        Me.StopButton.Text = "Stop - mark start"
        Me.StopButton.Visible = False
        '
        'GpsMeasurementsButton
        '
        Me.GpsMeasurementsButton.Location = New System.Drawing.Point(4, 246)
        Me.GpsMeasurementsButton.Name = "cmdGpsMetingen"
        Me.GpsMeasurementsButton.Size = New System.Drawing.Size(217, 20)
        Me.GpsMeasurementsButton.TabIndex = 6
        Me.GpsMeasurementsButton.Text = "Verberg alle locaties. Dankuw!"
        '
        'IjkLocationComboBox
        '
        Me.IjkLocationComboBox.Location = New System.Drawing.Point(77, 22)
        Me.IjkLocationComboBox.Name = "cboIJklocatie"
        Me.IjkLocationComboBox.Size = New System.Drawing.Size(145, 22)
        Me.IjkLocationComboBox.TabIndex = 2
        '
        'LocationLabel
        '
        Me.LocationLabel.Location = New System.Drawing.Point(4, 23)
        Me.LocationLabel.Name = "Label2"
        Me.LocationLabel.Size = New System.Drawing.Size(67, 20)
        Me.LocationLabel.Text = "IJklocatie"
        '
        'DownPictureBox
        '
        Me.DownPictureBox.Image = CType(resources.GetObject("cmdDown.Image"), System.Drawing.Image)
        Me.DownPictureBox.Location = New System.Drawing.Point(40, 132)
        Me.DownPictureBox.Name = "cmdDown"
        Me.DownPictureBox.Size = New System.Drawing.Size(30, 25)
        Me.DownPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'UpPictureBox
        '
        Me.UpPictureBox.Image = CType(resources.GetObject("cmdUp.Image"), System.Drawing.Image)
        Me.UpPictureBox.Location = New System.Drawing.Point(75, 132)
        Me.UpPictureBox.Name = "cmdUp"
        Me.UpPictureBox.Size = New System.Drawing.Size(30, 25)
        Me.UpPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'UpUpPictureBox
        '
        Me.UpUpPictureBox.Image = CType(resources.GetObject("cmdUpUp.Image"), System.Drawing.Image)
        Me.UpUpPictureBox.Location = New System.Drawing.Point(110, 132)
        Me.UpUpPictureBox.Name = "cmdUpUp"
        Me.UpUpPictureBox.Size = New System.Drawing.Size(30, 25)
        Me.UpUpPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'DownDownPictureBox
        '
        Me.DownDownPictureBox.BackColor = System.Drawing.Color.Black
        Me.DownDownPictureBox.Image = CType(resources.GetObject("cmdDownDown.Image"), System.Drawing.Image)
        Me.DownDownPictureBox.Location = New System.Drawing.Point(5, 132)
        Me.DownDownPictureBox.Name = "cmdDownDown"
        Me.DownDownPictureBox.Size = New System.Drawing.Size(30, 25)
        Me.DownDownPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'SelectedLocationsListBox
        '
        Me.SelectedLocationsListBox.Location = New System.Drawing.Point(3, 172)
        Me.SelectedLocationsListBox.Name = "lboGeselecteerdeLocaties"
        Me.SelectedLocationsListBox.Size = New System.Drawing.Size(218, 72)
        Me.SelectedLocationsListBox.TabIndex = 5
        '
        'AllLocationsListBox
        '
        Me.AllLocationsListBox.Location = New System.Drawing.Point(4, 58)
        Me.AllLocationsListBox.Name = "lboAlleLocaties"
        Me.AllLocationsListBox.Size = New System.Drawing.Size(218, 72)
        Me.AllLocationsListBox.TabIndex = 3
        '
        'MeetitemComboBox
        '
        Me.MeetitemComboBox.Location = New System.Drawing.Point(77, 1)
        Me.MeetitemComboBox.Name = "cboMeetitem"
        Me.MeetitemComboBox.Size = New System.Drawing.Size(145, 22)
        Me.MeetitemComboBox.TabIndex = 1
        '
        'SelectionLabel
        '
        Me.SelectionLabel.Location = New System.Drawing.Point(4, 3)
        Me.SelectionLabel.Name = "Label1"
        Me.SelectionLabel.Size = New System.Drawing.Size(67, 20)
        Me.SelectionLabel.Text = "Meetitem"
        '
        'AllLocationsLabel
        '
        Me.AllLocationsLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AllLocationsLabel.Location = New System.Drawing.Point(4, 43)
        Me.AllLocationsLabel.Name = "LblAlleLocaties"
        Me.AllLocationsLabel.Size = New System.Drawing.Size(143, 20)
        Me.AllLocationsLabel.Text = "Alle locaties"
        '
        'SelectedLocationsLabel
        '
        Me.SelectedLocationsLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SelectedLocationsLabel.Location = New System.Drawing.Point(4, 157)
        Me.SelectedLocationsLabel.Name = "lblGeselecteerdeLocaties"
        Me.SelectedLocationsLabel.Size = New System.Drawing.Size(176, 20)
        Me.SelectedLocationsLabel.Text = "Achtergehaalde Locatie"
        '
        'ItemContextMenu
        '
        Me.ItemContextMenu.MenuItems.Add(Me.ValidationMenuItem)
        Me.ItemContextMenu.MenuItems.Add(Me.ReportMenuItem)
        '
        'ValidationMenuItem
        '
        Me.ValidationMenuItem.Text = "melding Geselecteerde Locaties 1_1"
        '
        'ReportMenuItem
        '
        Me.ReportMenuItem.Text = "Classificatie"
        '
        'GpsSeriesSummaryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frmG2"
        Me.Text = "Calibraties"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents MeetitemComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SelectionLabel As System.Windows.Forms.Label
    Friend WithEvents SelectedLocationsListBox As System.Windows.Forms.ListBox
    Friend WithEvents AllLocationsListBox As System.Windows.Forms.ListBox
    Friend WithEvents AllLocationsLabel As System.Windows.Forms.Label
    Friend WithEvents SelectedLocationsLabel As System.Windows.Forms.Label
    Friend WithEvents NextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ItemContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents DownDownPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DownPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents UpPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents UpUpPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ValidationMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ReportMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FormMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents IjkLocationComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LocationLabel As System.Windows.Forms.Label
    Friend WithEvents GpsMeasurementsButton As System.Windows.Forms.Button
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents CorrectedButton As System.Windows.Forms.Button
    Friend WithEvents OptionsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditGpsLocationMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DisplayMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ExportMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ShowAllLocationsFullTextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ShowSelectedLocationsFullTextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents GpsSettingsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents GpsGraphicViewMenuItem As System.Windows.Forms.MenuItem

End Class
End Namespace
