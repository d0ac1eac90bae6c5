Imports [Shared]

Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMenuForm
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
  Private mnuMain As System.Windows.Forms.MainMenu

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.mnuMain = New System.Windows.Forms.MainMenu()
    Me.cmdHelp = New System.Windows.Forms.MenuItem()
    Me.cmdMenu = New System.Windows.Forms.MenuItem()
    Me.MenuItem1 = New System.Windows.Forms.MenuItem()
    Me.cmdBestandOpslaan = New System.Windows.Forms.MenuItem()
    Me.pnlAchtergrond = New System.Windows.Forms.Panel()
    Me.cmd540Asbestinventarisatie = New System.Windows.Forms.Button()
    Me.cmd2000BodemonderzoekFast = New System.Windows.Forms.Button()
    Me.cboUitlegDiverseTools = New System.Windows.Forms.ComboBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.cmdGpsSeriemetingVariabelePunten = New System.Windows.Forms.Button()
    Me.cmdGpsIJklocaties = New System.Windows.Forms.Button()
    Me.cmdGpsSettings = New System.Windows.Forms.Button()
    Me.cmdGpsSeriemetingVastePunten = New System.Windows.Forms.Button()
    Me.cmdHoogteReferentiePunten = New System.Windows.Forms.Button()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.cmdGrondwerkVolumeMetingen = New System.Windows.Forms.Button()
    Me.cmdWaterdoorlaatbaarheidsTests = New System.Windows.Forms.Button()
    Me.cmdWaterpasstaten = New System.Windows.Forms.Button()
    Me.cmdIndividueleMonsters = New System.Windows.Forms.Button()
    Me.cmdWaterbodemprofielen = New System.Windows.Forms.Button()
    Me.cmd2000Bodemonderzoek = New System.Windows.Forms.Button()
    Me.cmd1000Partijkeuringen = New System.Windows.Forms.Button()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.pnlAchtergrond.SuspendLayout()
    Me.SuspendLayout()
    '
    'mnuMain
    '
    Me.mnuMain.MenuItems.Add(Me.cmdHelp)
    Me.mnuMain.MenuItems.Add(Me.cmdMenu)
    '
    'cmdHelp
    '
    Me.cmdHelp.Text = Global.Resources.StringDecoder3.GetString(1261223017)
    '
    'cmdMenu
    '
    Me.cmdMenu.MenuItems.Add(Me.MenuItem1)
    Me.cmdMenu.Text = Global.Resources.StringDecoder3.GetString(1261222978)
    '
    'MenuItem1
    '
    Me.MenuItem1.MenuItems.Add(Me.cmdBestandOpslaan)
    Me.MenuItem1.Text = Global.Resources.StringDecoder3.GetString(1261223016)
    '
    'cmdBestandOpslaan
    '
    Me.cmdBestandOpslaan.Text = Global.Resources.StringDecoder.GetString(1261223035)
    '
    'pnlAchtergrond
    '
    Me.pnlAchtergrond.Controls.Add(Me.cmd540Asbestinventarisatie)
    Me.pnlAchtergrond.Controls.Add(Me.cmd2000BodemonderzoekFast)
    Me.pnlAchtergrond.Controls.Add(Me.cboUitlegDiverseTools)
    Me.pnlAchtergrond.Controls.Add(Me.Label5)
    Me.pnlAchtergrond.Controls.Add(Me.cmdGpsSeriemetingVariabelePunten)
    Me.pnlAchtergrond.Controls.Add(Me.cmdGpsIJklocaties)
    Me.pnlAchtergrond.Controls.Add(Me.cmdGpsSettings)
    Me.pnlAchtergrond.Controls.Add(Me.cmdGpsSeriemetingVastePunten)
    Me.pnlAchtergrond.Controls.Add(Me.cmdHoogteReferentiePunten)
    Me.pnlAchtergrond.Controls.Add(Me.Label4)
    Me.pnlAchtergrond.Controls.Add(Me.cmdGrondwerkVolumeMetingen)
    Me.pnlAchtergrond.Controls.Add(Me.cmdWaterdoorlaatbaarheidsTests)
    Me.pnlAchtergrond.Controls.Add(Me.cmdWaterpasstaten)
    Me.pnlAchtergrond.Controls.Add(Me.cmdIndividueleMonsters)
    Me.pnlAchtergrond.Controls.Add(Me.cmdWaterbodemprofielen)
    Me.pnlAchtergrond.Controls.Add(Me.cmd2000Bodemonderzoek)
    Me.pnlAchtergrond.Controls.Add(Me.cmd1000Partijkeuringen)
    Me.pnlAchtergrond.Controls.Add(Me.Label2)
    Me.pnlAchtergrond.Controls.Add(Me.Label1)
    Me.pnlAchtergrond.Controls.Add(Me.Label3)
    Me.pnlAchtergrond.Controls.Add(Me.Label6)
    Me.pnlAchtergrond.Location = New System.Drawing.Point(0, 0)
    Me.pnlAchtergrond.Name = "pnlAchtergrond"
    Me.pnlAchtergrond.Size = New System.Drawing.Size(226, 480)
    '
    'cmd540Asbestinventarisatie
    '
    Me.cmd540Asbestinventarisatie.Location = New System.Drawing.Point(10, 152)
    Me.cmd540Asbestinventarisatie.Name = "cmd540Asbestinventarisatie"
    Me.cmd540Asbestinventarisatie.Size = New System.Drawing.Size(206, 20)
    Me.cmd540Asbestinventarisatie.TabIndex = 6
    Me.cmd540Asbestinventarisatie.Text = Global.Resources.CharTable.Decrypt(1261223011)
    '
    'cmd2000BodemonderzoekFast
    '
    Me.cmd2000BodemonderzoekFast.Location = New System.Drawing.Point(78, 102)
    Me.cmd2000BodemonderzoekFast.Name = "cmd2000BodemonderzoekFast"
    Me.cmd2000BodemonderzoekFast.Size = New System.Drawing.Size(139, 20)
    Me.cmd2000BodemonderzoekFast.TabIndex = 4
    Me.cmd2000BodemonderzoekFast.Text = StringDecoder2.DecodeString(490695077)
    '
    'cboUitlegDiverseTools
    '
    Me.cboUitlegDiverseTools.Location = New System.Drawing.Point(10, 415)
    Me.cboUitlegDiverseTools.Name = "cboUitlegDiverseTools"
    Me.cboUitlegDiverseTools.Size = New System.Drawing.Size(206, 22)
    Me.cboUitlegDiverseTools.TabIndex = 15
    '
    'Label5
    '
    Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
    Me.Label5.Location = New System.Drawing.Point(3, 401)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(165, 20)
    Me.Label5.Text = Global.Resources.CharTable.Decrypt(1261223010)
    '
    'cmdGpsSeriemetingVariabelePunten
    '
    Me.cmdGpsSeriemetingVariabelePunten.Location = New System.Drawing.Point(10, 215)
    Me.cmdGpsSeriemetingVariabelePunten.Name = "cmdGpsSeriemetingVariabelePunten"
    Me.cmdGpsSeriemetingVariabelePunten.Size = New System.Drawing.Size(207, 20)
    Me.cmdGpsSeriemetingVariabelePunten.TabIndex = 8
    Me.cmdGpsSeriemetingVariabelePunten.Text = Global.Resources.StringDecoder.GetString(1261223034)
    '
    'cmdGpsIJklocaties
    '
    Me.cmdGpsIJklocaties.Location = New System.Drawing.Point(10, 265)
    Me.cmdGpsIJklocaties.Name = "cmdGpsIJklocaties"
    Me.cmdGpsIJklocaties.Size = New System.Drawing.Size(207, 20)
    Me.cmdGpsIJklocaties.TabIndex = 10
    Me.cmdGpsIJklocaties.Text = Global.Resources.StringDecoder.GetString(1261222917)
    '
    'cmdGpsSettings
    '
    Me.cmdGpsSettings.Location = New System.Drawing.Point(10, 290)
    Me.cmdGpsSettings.Name = "cmdGpsSettings"
    Me.cmdGpsSettings.Size = New System.Drawing.Size(207, 20)
    Me.cmdGpsSettings.TabIndex = 11
    Me.cmdGpsSettings.Text = Global.Resources.StringDecoder.GetString(1261223027)
    '
    'cmdGpsSeriemetingVastePunten
    '
    Me.cmdGpsSeriemetingVastePunten.Location = New System.Drawing.Point(10, 240)
    Me.cmdGpsSeriemetingVastePunten.Name = "cmdGpsSeriemetingVastePunten"
    Me.cmdGpsSeriemetingVastePunten.Size = New System.Drawing.Size(207, 20)
    Me.cmdGpsSeriemetingVastePunten.TabIndex = 9
    Me.cmdGpsSeriemetingVastePunten.Text = Global.Resources.StringDecoder.GetString(1261222916)
    '
    'cmdHoogteReferentiePunten
    '
    Me.cmdHoogteReferentiePunten.Location = New System.Drawing.Point(11, 378)
    Me.cmdHoogteReferentiePunten.Name = "cmdHoogteReferentiePunten"
    Me.cmdHoogteReferentiePunten.Size = New System.Drawing.Size(206, 20)
    Me.cmdHoogteReferentiePunten.TabIndex = 14
    Me.cmdHoogteReferentiePunten.Text = Global.Resources.StringDecoder.GetString(1261222919)
    '
    'Label4
    '
    Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
    Me.Label4.Location = New System.Drawing.Point(3, 200)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(165, 20)
    Me.Label4.Text = StringDecoder2.DecodeString(490695075)
    '
    'cmdGrondwerkVolumeMetingen
    '
    Me.cmdGrondwerkVolumeMetingen.Location = New System.Drawing.Point(11, 353)
    Me.cmdGrondwerkVolumeMetingen.Name = "cmdGrondwerkVolumeMetingen"
    Me.cmdGrondwerkVolumeMetingen.Size = New System.Drawing.Size(207, 20)
    Me.cmdGrondwerkVolumeMetingen.TabIndex = 13
    Me.cmdGrondwerkVolumeMetingen.Text = StringDecoder2.DecodeString(490695074)
    '
    'cmdWaterdoorlaatbaarheidsTests
    '
    Me.cmdWaterdoorlaatbaarheidsTests.Location = New System.Drawing.Point(10, 177)
    Me.cmdWaterdoorlaatbaarheidsTests.Name = "cmdWaterdoorlaatbaarheidsTests"
    Me.cmdWaterdoorlaatbaarheidsTests.Size = New System.Drawing.Size(207, 20)
    Me.cmdWaterdoorlaatbaarheidsTests.TabIndex = 7
    Me.cmdWaterdoorlaatbaarheidsTests.Text = StringDecoder.Decode(490695092)
    '
    'cmdWaterpasstaten
    '
    Me.cmdWaterpasstaten.Location = New System.Drawing.Point(11, 328)
    Me.cmdWaterpasstaten.Name = "cmdWaterpasstaten"
    Me.cmdWaterpasstaten.Size = New System.Drawing.Size(207, 20)
    Me.cmdWaterpasstaten.TabIndex = 12
    Me.cmdWaterpasstaten.Text = StringDecoder.Decode(490695095)
    '
    'cmdIndividueleMonsters
    '
    Me.cmdIndividueleMonsters.Location = New System.Drawing.Point(11, 30)
    Me.cmdIndividueleMonsters.Name = "cmdIndividueleMonsters"
    Me.cmdIndividueleMonsters.Size = New System.Drawing.Size(206, 20)
    Me.cmdIndividueleMonsters.TabIndex = 1
    Me.cmdIndividueleMonsters.Text = Global.Resources.StringDecoder.GetString(1261222913)
    '
    'cmdWaterbodemprofielen
    '
    Me.cmdWaterbodemprofielen.Location = New System.Drawing.Point(10, 127)
    Me.cmdWaterbodemprofielen.Name = "cmdWaterbodemprofielen"
    Me.cmdWaterbodemprofielen.Size = New System.Drawing.Size(207, 20)
    Me.cmdWaterbodemprofielen.TabIndex = 5
    Me.cmdWaterbodemprofielen.Text = StringDecoder.Decode(490695094)
    '
    'cmd2000Bodemonderzoek
    '
    Me.cmd2000Bodemonderzoek.Location = New System.Drawing.Point(78, 80)
    Me.cmd2000Bodemonderzoek.Name = "cmd2000Bodemonderzoek"
    Me.cmd2000Bodemonderzoek.Size = New System.Drawing.Size(139, 20)
    Me.cmd2000Bodemonderzoek.TabIndex = 3
    Me.cmd2000Bodemonderzoek.Text = Global.Resources.StringDecoder.GetString(1261222912)
    '
    'cmd1000Partijkeuringen
    '
    Me.cmd1000Partijkeuringen.Location = New System.Drawing.Point(10, 55)
    Me.cmd1000Partijkeuringen.Name = "cmd1000Partijkeuringen"
    Me.cmd1000Partijkeuringen.Size = New System.Drawing.Size(207, 20)
    Me.cmd1000Partijkeuringen.TabIndex = 2
    Me.cmd1000Partijkeuringen.Text = StringDecoder.Decode(490695089)
    '
    'Label2
    '
    Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
    Me.Label2.Location = New System.Drawing.Point(2, 15)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(166, 20)
    Me.Label2.Text = StringDecryptor.DecodeString(1261223028)
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
    Me.Label1.Location = New System.Drawing.Point(61, -1)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(115, 20)
    Me.Label1.Text = StringDecoder2.DecodeString(490695101)
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label3
    '
    Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
    Me.Label3.Location = New System.Drawing.Point(2, 313)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(165, 20)
    Me.Label3.Text = Global.Resources.StringDecoder3.GetString(1261223029)
    '
    'Label6
    '
    Me.Label6.Location = New System.Drawing.Point(10, 80)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(103, 42)
    Me.Label6.Text = StringDecoder3.DecodeString(490695083)
    '
    'MainMenuForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.AutoScroll = True
    Me.ClientSize = New System.Drawing.Size(240, 268)
    Me.Controls.Add(Me.pnlAchtergrond)
    Me.Menu = Me.mnuMain
    Me.Name = "MainMenuForm"
    Me.Text = StringDecryptor.DecodeString(1261223031)
    Me.pnlAchtergrond.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents cmdWaterbodemprofielen As System.Windows.Forms.Button
  Friend WithEvents cmd2000Bodemonderzoek As System.Windows.Forms.Button
  Friend WithEvents cmd1000Partijkeuringen As System.Windows.Forms.Button
  Friend WithEvents cmdGrondwerkVolumeMetingen As System.Windows.Forms.Button
  Friend WithEvents cmdWaterdoorlaatbaarheidsTests As System.Windows.Forms.Button
  Friend WithEvents cmdWaterpasstaten As System.Windows.Forms.Button
  Friend WithEvents cmdIndividueleMonsters As System.Windows.Forms.Button
  Friend WithEvents cmdHelp As System.Windows.Forms.MenuItem
  Friend WithEvents cmdMenu As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
  Friend WithEvents cmdBestandOpslaan As System.Windows.Forms.MenuItem
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents cmdGpsIJklocaties As System.Windows.Forms.Button
  Friend WithEvents cmdGpsSettings As System.Windows.Forms.Button
  Friend WithEvents cmdGpsSeriemetingVastePunten As System.Windows.Forms.Button
  Friend WithEvents cmdHoogteReferentiePunten As System.Windows.Forms.Button
  Friend WithEvents cmdGpsSeriemetingVariabelePunten As System.Windows.Forms.Button
  Friend WithEvents cboUitlegDiverseTools As System.Windows.Forms.ComboBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents cmd2000BodemonderzoekFast As System.Windows.Forms.Button
  Friend WithEvents cmd540Asbestinventarisatie As System.Windows.Forms.Button
  Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
End Namespace
