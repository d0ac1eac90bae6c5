Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BatchMeasurementForm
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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.NextMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuCommandItem = New System.Windows.Forms.MenuItem
        Me.ToolsMenuItem = New System.Windows.Forms.MenuItem
        Me.ViewSamplePlanMenuItem = New System.Windows.Forms.MenuItem
        Me.EditMenuItem = New System.Windows.Forms.MenuItem
        Me.LinkLevelListsMenuItem = New System.Windows.Forms.MenuItem
        Me.DeleteLevelListMenuItem = New System.Windows.Forms.MenuItem
        Me.ViewMenuItem = New System.Windows.Forms.MenuItem
        Me.LinkVolumeMeasurementsMenuItem = New System.Windows.Forms.MenuItem
        Me.DeleteVolumeMeasurementMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem
        Me.LinkGpsSeriesMenuItem = New System.Windows.Forms.MenuItem
        Me.DeleteGpsSeriesMenuItem = New System.Windows.Forms.MenuItem
        Me.FileMenuItem = New System.Windows.Forms.MenuItem
        Me.SaveFileMenuItem = New System.Windows.Forms.MenuItem
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.GoToGpsSeriesButton = New System.Windows.Forms.Button
        Me.NewGpsSeriesButton = New System.Windows.Forms.Button
        Me.GpsSeriesNameLabel = New System.Windows.Forms.Label
        Me.GpsSeriesComboBox = New System.Windows.Forms.ComboBox
        Me.GpsSeriesTextLabel = New System.Windows.Forms.Label
        Me.GpsSeriesNameTextLabel = New System.Windows.Forms.Label
        Me.GoToVolumeMeasurementButton = New System.Windows.Forms.Button
        Me.NewVolumeMeasurementButton = New System.Windows.Forms.Button
        Me.VolumeMeasurementNameLabel = New System.Windows.Forms.Label
        Me.VolumeMeasurementComboBox = New System.Windows.Forms.ComboBox
        Me.VolumeMeasurementTextLabel = New System.Windows.Forms.Label
        Me.VolumeMeasurementNameTextLabel = New System.Windows.Forms.Label
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.LevelListNameLabel = New System.Windows.Forms.Label
        Me.GoToLevelListButton = New System.Windows.Forms.Button
        Me.LevelListComboBox = New System.Windows.Forms.ComboBox
        Me.LevelListTextLabel = New System.Windows.Forms.Label
        Me.NewLevelListButton = New System.Windows.Forms.Button
        Me.LevelListNameTextLabel = New System.Windows.Forms.Label
        Me.NameLabel = New System.Windows.Forms.Label
        Me.DetailLabel = New System.Windows.Forms.Label
        Me.ShowPositionsOverviewButton = New System.Windows.Forms.Button
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.MeasureFixedPointsGpsButton = New System.Windows.Forms.Button
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.BatchIdLabel = New System.Windows.Forms.Label
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.LocalSipPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.NextMenuItem)
        Me.mainMenu1.MenuItems.Add(Me.MenuCommandItem)
        '
        'NextMenuItem
        '
        Me.NextMenuItem.Text = "Volgende"
        '
        'MenuCommandItem
        '
        Me.MenuCommandItem.MenuItems.Add(Me.ToolsMenuItem)
        Me.MenuCommandItem.MenuItems.Add(Me.EditMenuItem)
        Me.MenuCommandItem.MenuItems.Add(Me.ViewMenuItem)
        Me.MenuCommandItem.MenuItems.Add(Me.HelpMenuItem)
        Me.MenuCommandItem.MenuItems.Add(Me.FileMenuItem)
        Me.MenuCommandItem.Text = "Menu"
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.MenuItems.Add(Me.ViewSamplePlanMenuItem)
        Me.ToolsMenuItem.Text = Global.Resources.StringDecoder.GetString(1261223424)
        '
        'ViewSamplePlanMenuItem
        '
        Me.ViewSamplePlanMenuItem.Text = Global.Resources.CharTable.Decrypt(1261223448)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.MenuItems.Add(Me.LinkLevelListsMenuItem)
        Me.EditMenuItem.MenuItems.Add(Me.DeleteLevelListMenuItem)
        Me.EditMenuItem.Text = Global.Resources.StringDecoder.GetString(1261223427)
        '
        'LinkLevelListsMenuItem
        '
        Me.LinkLevelListsMenuItem.Text = Global.Resources.CharTable.Decrypt(1261223451)
        '
        'DeleteLevelListMenuItem
        '
        Me.DeleteLevelListMenuItem.Text = Global.Resources.StringDecoder2.Decode(1261223468)
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.MenuItems.Add(Me.LinkVolumeMeasurementsMenuItem)
        Me.ViewMenuItem.MenuItems.Add(Me.DeleteVolumeMeasurementMenuItem)
        Me.ViewMenuItem.Text = Global.Resources.CharTable.Decrypt(1261223450)
        '
        'LinkVolumeMeasurementsMenuItem
        '
        Me.LinkVolumeMeasurementsMenuItem.Text = Global.Resources.StringDecoder2.Decode(1261223471)
        '
        'DeleteVolumeMeasurementMenuItem
        '
        Me.DeleteVolumeMeasurementMenuItem.Text = Global.[Shared].StringDecoder3.DecodeString(490695660)
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.MenuItems.Add(Me.LinkGpsSeriesMenuItem)
        Me.HelpMenuItem.MenuItems.Add(Me.DeleteGpsSeriesMenuItem)
        Me.HelpMenuItem.Text = Global.Resources.StringDecoder2.Decode(1261223470)
        '
        'LinkGpsSeriesMenuItem
        '
        Me.LinkGpsSeriesMenuItem.Text = Global.[Shared].StringDecoder3.DecodeString(490695663)
        '
        'DeleteGpsSeriesMenuItem
        '
        Me.DeleteGpsSeriesMenuItem.Text = Global.[Shared].StringDecoder.Decode(490695653)
        '
        'FileMenuItem
        '
        Me.FileMenuItem.MenuItems.Add(Me.SaveFileMenuItem)
        Me.FileMenuItem.Text = Global.[Shared].StringDecoder.Decode(490695103)
        '
        'SaveFileMenuItem
        '
        Me.SaveFileMenuItem.Text = Global.[Shared].StringDecoder2.DecodeString(490694953)
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.GoToGpsSeriesButton)
        Me.BackgroundPanel.Controls.Add(Me.NewGpsSeriesButton)
        Me.BackgroundPanel.Controls.Add(Me.GpsSeriesNameLabel)
        Me.BackgroundPanel.Controls.Add(Me.GpsSeriesComboBox)
        Me.BackgroundPanel.Controls.Add(Me.GpsSeriesTextLabel)
        Me.BackgroundPanel.Controls.Add(Me.GpsSeriesNameTextLabel)
        Me.BackgroundPanel.Controls.Add(Me.GoToVolumeMeasurementButton)
        Me.BackgroundPanel.Controls.Add(Me.NewVolumeMeasurementButton)
        Me.BackgroundPanel.Controls.Add(Me.VolumeMeasurementNameLabel)
        Me.BackgroundPanel.Controls.Add(Me.VolumeMeasurementComboBox)
        Me.BackgroundPanel.Controls.Add(Me.VolumeMeasurementTextLabel)
        Me.BackgroundPanel.Controls.Add(Me.VolumeMeasurementNameTextLabel)
        Me.BackgroundPanel.Controls.Add(Me.NoteLabel)
        Me.BackgroundPanel.Controls.Add(Me.LevelListNameLabel)
        Me.BackgroundPanel.Controls.Add(Me.GoToLevelListButton)
        Me.BackgroundPanel.Controls.Add(Me.LevelListComboBox)
        Me.BackgroundPanel.Controls.Add(Me.LevelListTextLabel)
        Me.BackgroundPanel.Controls.Add(Me.NewLevelListButton)
        Me.BackgroundPanel.Controls.Add(Me.LevelListNameTextLabel)
        Me.BackgroundPanel.Controls.Add(Me.NameLabel)
        Me.BackgroundPanel.Controls.Add(Me.DetailLabel)
        Me.BackgroundPanel.Controls.Add(Me.ShowPositionsOverviewButton)
        Me.BackgroundPanel.Controls.Add(Me.TitleLabel)
        Me.BackgroundPanel.Controls.Add(Me.MeasureFixedPointsGpsButton)
        Me.BackgroundPanel.Controls.Add(Me.SubtitleLabel)
        Me.BackgroundPanel.Controls.Add(Me.StatusLabel)
        Me.BackgroundPanel.Controls.Add(Me.BatchIdLabel)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'GoToGpsSeriesButton
        '
        Me.GoToGpsSeriesButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.GoToGpsSeriesButton.Location = New System.Drawing.Point(115, 163)
        Me.GoToGpsSeriesButton.Name = "cmdGaNaarPartijGpsSerieMeting"
        Me.GoToGpsSeriesButton.Size = New System.Drawing.Size(102, 17)
        Me.GoToGpsSeriesButton.TabIndex = 8
        Me.GoToGpsSeriesButton.Text = "Openen"
        '
        'NewGpsSeriesButton
        '
        Me.NewGpsSeriesButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.NewGpsSeriesButton.Location = New System.Drawing.Point(7, 163)
        Me.NewGpsSeriesButton.Name = "cmdNieuweVariabelePuntenGpsSeriemeting"
        Me.NewGpsSeriesButton.Size = New System.Drawing.Size(102, 17)
        Me.NewGpsSeriesButton.TabIndex = 7
        Me.NewGpsSeriesButton.Text = "Nieuwe"
        '
        'GpsSeriesNameLabel
        '
        Me.GpsSeriesNameLabel.Location = New System.Drawing.Point(152, 184)
        Me.GpsSeriesNameLabel.Name = "lblPartijGpsSerieMetingNaam"
        Me.GpsSeriesNameLabel.Size = New System.Drawing.Size(85, 21)
        Me.GpsSeriesNameLabel.Text = "GpsSerieMeting"
        '
        'GpsSeriesComboBox
        '
        Me.GpsSeriesComboBox.Location = New System.Drawing.Point(67, 182)
        Me.GpsSeriesComboBox.Name = "cboPartijGpsSeriemetingID"
        Me.GpsSeriesComboBox.Size = New System.Drawing.Size(42, 22)
        Me.GpsSeriesComboBox.TabIndex = 9
        '
        'GpsSeriesTextLabel
        '
        Me.GpsSeriesTextLabel.Location = New System.Drawing.Point(3, 184)
        Me.GpsSeriesTextLabel.Name = "lblpartijGpsSerieMetingText"
        Me.GpsSeriesTextLabel.Size = New System.Drawing.Size(79, 21)
        Me.GpsSeriesTextLabel.Text = "GpsSerieID"
        '
        'GpsSeriesNameTextLabel
        '
        Me.GpsSeriesNameTextLabel.Location = New System.Drawing.Point(112, 184)
        Me.GpsSeriesNameTextLabel.Name = "lblPartijGpsSerieMetingNaamText"
        Me.GpsSeriesNameTextLabel.Size = New System.Drawing.Size(44, 21)
        Me.GpsSeriesNameTextLabel.Text = "- Naam:"
        '
        'GoToVolumeMeasurementButton
        '
        Me.GoToVolumeMeasurementButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.GoToVolumeMeasurementButton.Location = New System.Drawing.Point(115, 101)
        Me.GoToVolumeMeasurementButton.Name = "cmdGaNaarPartijVolumeMeting"
        Me.GoToVolumeMeasurementButton.Size = New System.Drawing.Size(102, 17)
        Me.GoToVolumeMeasurementButton.TabIndex = 5
        Me.GoToVolumeMeasurementButton.Text = "Openen"
        '
        'NewVolumeMeasurementButton
        '
        Me.NewVolumeMeasurementButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.NewVolumeMeasurementButton.Location = New System.Drawing.Point(7, 101)
        Me.NewVolumeMeasurementButton.Name = "cmdNieuwePartijVolumeMeting"
        Me.NewVolumeMeasurementButton.Size = New System.Drawing.Size(102, 17)
        Me.NewVolumeMeasurementButton.TabIndex = 4
        Me.NewVolumeMeasurementButton.Text = "Nieuwe"
        '
        'VolumeMeasurementNameLabel
        '
        Me.VolumeMeasurementNameLabel.Location = New System.Drawing.Point(152, 122)
        Me.VolumeMeasurementNameLabel.Name = "lblPartijVolumeMetingNaam"
        Me.VolumeMeasurementNameLabel.Size = New System.Drawing.Size(85, 21)
        Me.VolumeMeasurementNameLabel.Text = "VolumeMeting"
        '
        'VolumeMeasurementComboBox
        '
        Me.VolumeMeasurementComboBox.Location = New System.Drawing.Point(67, 120)
        Me.VolumeMeasurementComboBox.Name = "cboPartijVolumeMetingID"
        Me.VolumeMeasurementComboBox.Size = New System.Drawing.Size(42, 22)
        Me.VolumeMeasurementComboBox.TabIndex = 6
        '
        'VolumeMeasurementTextLabel
        '
        Me.VolumeMeasurementTextLabel.Location = New System.Drawing.Point(3, 122)
        Me.VolumeMeasurementTextLabel.Name = "lblPartijVolumeMetingText"
        Me.VolumeMeasurementTextLabel.Size = New System.Drawing.Size(79, 21)
        Me.VolumeMeasurementTextLabel.Text = "VolumeMeting ID"
        '
        'VolumeMeasurementNameTextLabel
        '
        Me.VolumeMeasurementNameTextLabel.Location = New System.Drawing.Point(112, 122)
        Me.VolumeMeasurementNameTextLabel.Name = "lblPartijVolumeMetingNaamText"
        Me.VolumeMeasurementNameTextLabel.Size = New System.Drawing.Size(44, 21)
        Me.VolumeMeasurementNameTextLabel.Text = "- Naam:"
        '
        'NoteLabel
        '
        Me.NoteLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.NoteLabel.Location = New System.Drawing.Point(4, 84)
        Me.NoteLabel.Name = "Label9"
        Me.NoteLabel.Size = New System.Drawing.Size(187, 16)
        Me.NoteLabel.Text = "Positiemetingen plus"
        '
        'LevelListNameLabel
        '
        Me.LevelListNameLabel.Location = New System.Drawing.Point(152, 60)
        Me.LevelListNameLabel.Name = "lblPartijWaterpasStaatNaam"
        Me.LevelListNameLabel.Size = New System.Drawing.Size(85, 21)
        Me.LevelListNameLabel.Text = "Waterpasstaat"
        '
        'GoToLevelListButton
        '
        Me.GoToLevelListButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.GoToLevelListButton.Location = New System.Drawing.Point(114, 39)
        Me.GoToLevelListButton.Name = "cmdGaNaarPartijWaterpasStaat"
        Me.GoToLevelListButton.Size = New System.Drawing.Size(102, 17)
        Me.GoToLevelListButton.TabIndex = 1
        Me.GoToLevelListButton.Text = "Openen"
        '
        'LevelListComboBox
        '
        Me.LevelListComboBox.Location = New System.Drawing.Point(67, 58)
        Me.LevelListComboBox.Name = "cboPartijWaterpasStaatID"
        Me.LevelListComboBox.Size = New System.Drawing.Size(42, 22)
        Me.LevelListComboBox.TabIndex = 3
        '
        'LevelListTextLabel
        '
        Me.LevelListTextLabel.Location = New System.Drawing.Point(3, 60)
        Me.LevelListTextLabel.Name = "lblPartijWaterpasStaatText"
        Me.LevelListTextLabel.Size = New System.Drawing.Size(79, 21)
        Me.LevelListTextLabel.Text = "Waterpasstaat ID"
        '
        'NewLevelListButton
        '
        Me.NewLevelListButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.NewLevelListButton.Location = New System.Drawing.Point(6, 39)
        Me.NewLevelListButton.Name = "cmdNieuwePartijWaterpasStaat"
        Me.NewLevelListButton.Size = New System.Drawing.Size(102, 17)
        Me.NewLevelListButton.TabIndex = 1
        Me.NewLevelListButton.Text = "Nieuwe"
        '
        'LevelListNameTextLabel
        '
        Me.LevelListNameTextLabel.Location = New System.Drawing.Point(112, 60)
        Me.LevelListNameTextLabel.Name = "lblPartijWaterpasStaatNaamText"
        Me.LevelListNameTextLabel.Size = New System.Drawing.Size(44, 21)
        Me.LevelListNameTextLabel.Text = "- Naam:"
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(89, 4)
        Me.NameLabel.Name = "lblNaam"
        Me.NameLabel.Size = New System.Drawing.Size(148, 16)
        Me.NameLabel.Text = "lblPartijkeuringID"
        '
        'DetailLabel
        '
        Me.DetailLabel.Location = New System.Drawing.Point(48, 4)
        Me.DetailLabel.Name = "Label34"
        Me.DetailLabel.Size = New System.Drawing.Size(49, 16)
        Me.DetailLabel.Text = "ID:"
        '
        'ShowPositionsOverviewButton
        '
        Me.ShowPositionsOverviewButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ShowPositionsOverviewButton.Location = New System.Drawing.Point(7, 247)
        Me.ShowPositionsOverviewButton.Name = "cmdToonPositiemetingenOverzicht"
        Me.ShowPositionsOverviewButton.Size = New System.Drawing.Size(209, 17)
        Me.ShowPositionsOverviewButton.TabIndex = 11
        Me.ShowPositionsOverviewButton.Text = "Sluiten en opslaan"
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel.Location = New System.Drawing.Point(4, 230)
        Me.TitleLabel.Name = "Label5"
        Me.TitleLabel.Size = New System.Drawing.Size(200, 16)
        Me.TitleLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695658)
        '
        'MeasureFixedPointsGpsButton
        '
        Me.MeasureFixedPointsGpsButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.MeasureFixedPointsGpsButton.Location = New System.Drawing.Point(7, 210)
        Me.MeasureFixedPointsGpsButton.Name = "cmdMeetVastePuntenMetGps"
        Me.MeasureFixedPointsGpsButton.Size = New System.Drawing.Size(209, 17)
        Me.MeasureFixedPointsGpsButton.TabIndex = 10
        Me.MeasureFixedPointsGpsButton.Text = "Positiemetingenoverzicht"
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SubtitleLabel.Location = New System.Drawing.Point(4, 22)
        Me.SubtitleLabel.Name = "Label2"
        Me.SubtitleLabel.Size = New System.Drawing.Size(187, 16)
        Me.SubtitleLabel.Text = "Waterpasstaten"
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.StatusLabel.Location = New System.Drawing.Point(4, 147)
        Me.StatusLabel.Name = "Label4"
        Me.StatusLabel.Size = New System.Drawing.Size(217, 16)
        Me.StatusLabel.Text = "GPS-seriemetingen"
        '
        'BatchIdLabel
        '
        Me.BatchIdLabel.Location = New System.Drawing.Point(25, 4)
        Me.BatchIdLabel.Name = "lblPartijkeuringID"
        Me.BatchIdLabel.Size = New System.Drawing.Size(25, 16)
        Me.BatchIdLabel.Text = "ID:"
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(4, 4)
        Me.CaptionLabel.Name = "Label23"
        Me.CaptionLabel.Size = New System.Drawing.Size(25, 16)
        Me.CaptionLabel.Text = "Partij:"
        '
        'BatchMeasurementForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.Menu = Me.mainMenu1
        Me.Name = "frm57"
        Me.Text = "Positiemetingenoverzicht"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCommandItem As System.Windows.Forms.MenuItem
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents BatchIdLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents DetailLabel As System.Windows.Forms.Label
    Friend WithEvents ShowPositionsOverviewButton As System.Windows.Forms.Button
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents MeasureFixedPointsGpsButton As System.Windows.Forms.Button
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LocalSipPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents LevelListNameLabel As System.Windows.Forms.Label
    Friend WithEvents GoToLevelListButton As System.Windows.Forms.Button
    Friend WithEvents LevelListComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LevelListTextLabel As System.Windows.Forms.Label
    Friend WithEvents NewLevelListButton As System.Windows.Forms.Button
    Friend WithEvents LevelListNameTextLabel As System.Windows.Forms.Label
    Friend WithEvents GoToVolumeMeasurementButton As System.Windows.Forms.Button
    Friend WithEvents NewVolumeMeasurementButton As System.Windows.Forms.Button
    Friend WithEvents VolumeMeasurementNameLabel As System.Windows.Forms.Label
    Friend WithEvents VolumeMeasurementComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents VolumeMeasurementTextLabel As System.Windows.Forms.Label
    Friend WithEvents VolumeMeasurementNameTextLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents EditMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteLevelListMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteVolumeMeasurementMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ToolsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ViewSamplePlanMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents GoToGpsSeriesButton As System.Windows.Forms.Button
    Friend WithEvents NewGpsSeriesButton As System.Windows.Forms.Button
    Friend WithEvents GpsSeriesNameLabel As System.Windows.Forms.Label
    Friend WithEvents GpsSeriesComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GpsSeriesTextLabel As System.Windows.Forms.Label
    Friend WithEvents GpsSeriesNameTextLabel As System.Windows.Forms.Label
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteGpsSeriesMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LinkLevelListsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LinkVolumeMeasurementsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LinkGpsSeriesMenuItem As System.Windows.Forms.MenuItem
End Class
End Namespace
