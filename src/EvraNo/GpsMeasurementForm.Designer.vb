Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GpsMeasurementForm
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
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.CmdToevoegen = New System.Windows.Forms.MenuItem()
        Me.CmdMenu = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.CmdBewerkDeGpsIJklocatie = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.CmdNieuweGpsSerieMeting = New System.Windows.Forms.MenuItem()
        Me.CmdVerwijderDezeGpsSerieMeting = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.CmdBewerkDitMeetpunt = New System.Windows.Forms.MenuItem()
        Me.CmdVerwijderDitMeetpunt = New System.Windows.Forms.MenuItem()
        Me.CmdGpsSettings = New System.Windows.Forms.MenuItem()
        Me.CmdGpsGrafischeWeergave = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.CmdBestandOpslaan = New System.Windows.Forms.MenuItem()
        Me.PnlAchtergrond = New System.Windows.Forms.Panel()
        Me.LblSerieType = New System.Windows.Forms.Label()
        Me.TxtMeetpunten = New System.Windows.Forms.TextBox()
        Me.TxtMeetlocatieNaam = New System.Windows.Forms.TextBox()
        Me.CboSerieType = New System.Windows.Forms.ComboBox()
        Me.CboMeetpunten = New System.Windows.Forms.ComboBox()
        Me.LblMeetpunten = New System.Windows.Forms.Label()
        Me.LblGpsMetingNr = New System.Windows.Forms.Label()
        Me.CmdStop = New System.Windows.Forms.Button()
        Me.CmdGpsMetingen = New System.Windows.Forms.Button()
        Me.LboGpsMeetLocaties = New System.Windows.Forms.ListBox()
        Me.LblGpsMeetpunten = New System.Windows.Forms.Label()
        Me.CboIJklocatie = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblMeetpunt = New System.Windows.Forms.Label()
        Me.TxtNaam = New System.Windows.Forms.TextBox()
        Me.CboGpsSeriemetingID = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LocalSIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.PnlAchtergrond.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.CmdToevoegen)
        Me.MainMenu1.MenuItems.Add(Me.CmdMenu)
        '
        'CmdToevoegen
        '
        Me.CmdToevoegen.Text = "Toevoegen"
        '
        'CmdMenu
        '
        Me.CmdMenu.MenuItems.Add(Me.MenuItem3)
        Me.CmdMenu.MenuItems.Add(Me.MenuItem5)
        Me.CmdMenu.MenuItems.Add(Me.MenuItem1)
        Me.CmdMenu.MenuItems.Add(Me.CmdGpsSettings)
        Me.CmdMenu.MenuItems.Add(Me.CmdGpsGrafischeWeergave)
        Me.CmdMenu.MenuItems.Add(Me.MenuItem2)
        Me.CmdMenu.Text = "Settings"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.CmdBewerkDeGpsIJklocatie)
        Me.MenuItem3.Text = "IJklocatie(s)"
        '
        'CmdBewerkDeGpsIJklocatie
        '
        Me.CmdBewerkDeGpsIJklocatie.Text = "Bewerk dit IJklocatie"
        '
        'MenuItem5
        '
        Me.MenuItem5.MenuItems.Add(Me.CmdNieuweGpsSerieMeting)
        Me.MenuItem5.MenuItems.Add(Me.CmdVerwijderDezeGpsSerieMeting)
        Me.MenuItem5.Text = "Serie metingen"
        '
        'CmdNieuweGpsSerieMeting
        '
        Me.CmdNieuweGpsSerieMeting.Text = "Nieuwe GPS serie meting"
        '
        'CmdVerwijderDezeGpsSerieMeting
        '
        Me.CmdVerwijderDezeGpsSerieMeting.Text = "Verwijder deze GPS serie meting"
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.CmdBewerkDitMeetpunt)
        Me.MenuItem1.MenuItems.Add(Me.CmdVerwijderDitMeetpunt)
        Me.MenuItem1.Text = "Meetpunten"
        '
        'CmdBewerkDitMeetpunt
        '
        Me.CmdBewerkDitMeetpunt.Text = "Bewerk dit meetpunt"
        '
        'CmdVerwijderDitMeetpunt
        '
        Me.CmdVerwijderDitMeetpunt.Text = "Verwijder dit meetpunt"
        '
        'CmdGpsSettings
        '
        Me.CmdGpsSettings.Text = "GPS settings"
        '
        'CmdGpsGrafischeWeergave
        '
        Me.CmdGpsGrafischeWeergave.Text = "GPS grafische weergave"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.CmdBestandOpslaan)
        Me.MenuItem2.Text = ""
        '
        'CmdBestandOpslaan
        '
        Me.CmdBestandOpslaan.Text = ""
        '
        'PnlAchtergrond
        '
        Me.PnlAchtergrond.Controls.Add(Me.LblSerieType)
        Me.PnlAchtergrond.Controls.Add(Me.TxtMeetpunten)
        Me.PnlAchtergrond.Controls.Add(Me.TxtMeetlocatieNaam)
        Me.PnlAchtergrond.Controls.Add(Me.CboSerieType)
        Me.PnlAchtergrond.Controls.Add(Me.CboMeetpunten)
        Me.PnlAchtergrond.Controls.Add(Me.LblMeetpunten)
        Me.PnlAchtergrond.Controls.Add(Me.LblGpsMetingNr)
        Me.PnlAchtergrond.Controls.Add(Me.CmdStop)
        Me.PnlAchtergrond.Controls.Add(Me.CmdGpsMetingen)
        Me.PnlAchtergrond.Controls.Add(Me.LboGpsMeetLocaties)
        Me.PnlAchtergrond.Controls.Add(Me.LblGpsMeetpunten)
        Me.PnlAchtergrond.Controls.Add(Me.LblMeetpunt)
        Me.PnlAchtergrond.Controls.Add(Me.CboIJklocatie)
        Me.PnlAchtergrond.Controls.Add(Me.Label2)
        Me.PnlAchtergrond.Controls.Add(Me.TxtNaam)
        Me.PnlAchtergrond.Controls.Add(Me.CboGpsSeriemetingID)
        Me.PnlAchtergrond.Controls.Add(Me.Label51)
        Me.PnlAchtergrond.Controls.Add(Me.Label13)
        Me.PnlAchtergrond.Location = New System.Drawing.Point(0, 0)
        Me.PnlAchtergrond.Name = "PnlAchtergrond"
        Me.PnlAchtergrond.Size = New System.Drawing.Size(240, 268)
        '
        'LblSerieType
        '
        Me.LblSerieType.Location = New System.Drawing.Point(2, 47)
        Me.LblSerieType.Name = "LblSerieType"
        Me.LblSerieType.Size = New System.Drawing.Size(67, 21)
        Me.LblSerieType.Text = "Seriesoort:"
        '
        'TxtMeetpunten
        '
        Me.TxtMeetpunten.Location = New System.Drawing.Point(113, 65)
        Me.TxtMeetpunten.MaxLength = 100
        Me.TxtMeetpunten.Name = "TxtMeetpunten"
        Me.TxtMeetpunten.Size = New System.Drawing.Size(121, 21)
        Me.TxtMeetpunten.TabIndex = 1000
        Me.TxtMeetpunten.Visible = False
        '
        'TxtMeetlocatieNaam
        '
        Me.TxtMeetlocatieNaam.Location = New System.Drawing.Point(113, 91)
        Me.TxtMeetlocatieNaam.MaxLength = 100
        Me.TxtMeetlocatieNaam.Name = "TxtMeetlocatieNaam"
        Me.TxtMeetlocatieNaam.Size = New System.Drawing.Size(121, 21)
        Me.TxtMeetlocatieNaam.TabIndex = 6
        '
        'CboSerieType
        '
        Me.CboSerieType.Location = New System.Drawing.Point(113, 46)
        Me.CboSerieType.Name = "CboSerieType"
        Me.CboSerieType.Size = New System.Drawing.Size(121, 22)
        Me.CboSerieType.TabIndex = 4
        '
        'CboMeetpunten
        '
        Me.CboMeetpunten.Location = New System.Drawing.Point(113, 65)
        Me.CboMeetpunten.Name = "CboMeetpunten"
        Me.CboMeetpunten.Size = New System.Drawing.Size(121, 22)
        Me.CboMeetpunten.TabIndex = 5
        '
        'LblMeetpunten
        '
        Me.LblMeetpunten.Location = New System.Drawing.Point(1, 67)
        Me.LblMeetpunten.Name = "LblMeetpunten"
        Me.LblMeetpunten.Size = New System.Drawing.Size(96, 21)
        Me.LblMeetpunten.Text = "Meetpunten:"
        '
        'LblGpsMetingNr
        '
        Me.LblGpsMetingNr.Location = New System.Drawing.Point(67, 93)
        Me.LblGpsMetingNr.Name = "LblGpsMetingNr"
        Me.LblGpsMetingNr.Size = New System.Drawing.Size(30, 20)
        Me.LblGpsMetingNr.Text = "Volg."
        '
        'CmdStop
        '
        Me.CmdStop.Location = New System.Drawing.Point(193, 50)
        Me.CmdStop.Name = "CmdStop"
        Me.CmdStop.Size = New System.Drawing.Size(44, 20)
        Me.CmdStop.TabIndex = 9
        Me.CmdStop.Text = "Stop"
        Me.CmdStop.Visible = False
        '
        'CmdGpsMetingen
        '
        Me.CmdGpsMetingen.Location = New System.Drawing.Point(6, 245)
        Me.CmdGpsMetingen.Name = "CmdGpsMetingen"
        Me.CmdGpsMetingen.Size = New System.Drawing.Size(217, 20)
        Me.CmdGpsMetingen.TabIndex = 8
        Me.CmdGpsMetingen.Text = ""
        '
        'LboGpsMeetLocaties
        '
        Me.LboGpsMeetLocaties.Location = New System.Drawing.Point(1, 127)
        Me.LboGpsMeetLocaties.Name = "LboGpsMeetLocaties"
        Me.LboGpsMeetLocaties.Size = New System.Drawing.Size(236, 114)
        Me.LboGpsMeetLocaties.TabIndex = 7
        '
        'LblGpsMeetpunten
        '
        Me.LblGpsMeetpunten.Location = New System.Drawing.Point(1, 110)
        Me.LblGpsMeetpunten.Name = "LblGpsMeetpunten"
        Me.LblGpsMeetpunten.Size = New System.Drawing.Size(109, 21)
        Me.LblGpsMeetpunten.Text = "Meetpunt IJklocatie:"
        '
        'LblMeetpunt
        '
        Me.LblMeetpunt.Location = New System.Drawing.Point(2, 93)
        Me.LblMeetpunt.Name = "LblMeetpunt"
        Me.LblMeetpunt.Size = New System.Drawing.Size(67, 21)
        Me.LblMeetpunt.Text = "Meetpunt:"
        '
        'CboIJklocatie
        '
        Me.CboIJklocatie.Location = New System.Drawing.Point(113, 27)
        Me.CboIJklocatie.Name = "CboIJklocatie"
        Me.CboIJklocatie.Size = New System.Drawing.Size(121, 22)
        Me.CboIJklocatie.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(2, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 20)
        Me.Label2.Text = "IJk locatie:"
        '
        'TxtNaam
        '
        Me.TxtNaam.Location = New System.Drawing.Point(153, 3)
        Me.TxtNaam.MaxLength = 100
        Me.TxtNaam.Name = "TxtNaam"
        Me.TxtNaam.Size = New System.Drawing.Size(84, 21)
        Me.TxtNaam.TabIndex = 2
        '
        'CboGpsSeriemetingID
        '
        Me.CboGpsSeriemetingID.Location = New System.Drawing.Point(65, 4)
        Me.CboGpsSeriemetingID.Name = "CboGpsSeriemetingID"
        Me.CboGpsSeriemetingID.Size = New System.Drawing.Size(45, 22)
        Me.CboGpsSeriemetingID.TabIndex = 1
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(113, 5)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(49, 21)
        Me.Label51.Text = "serienr.:"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(0, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 21)
        Me.Label13.Text = "GPS serie:"
        '
        'GpsMeasurementForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.PnlAchtergrond)
        Me.Menu = Me.MainMenu1
        Me.Name = "GpsMeasurementForm"
        Me.Text = "GPS S&G"
        Me.PnlAchtergrond.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents CmdToevoegen As System.Windows.Forms.MenuItem
    Friend WithEvents CmdMenu As System.Windows.Forms.MenuItem
    Friend WithEvents PnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents TxtNaam As System.Windows.Forms.TextBox
    Friend WithEvents CboGpsSeriemetingID As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents CmdBestandOpslaan As System.Windows.Forms.MenuItem
    Friend WithEvents CboIJklocatie As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMeetlocatieNaam As System.Windows.Forms.TextBox
    Friend WithEvents LblMeetpunten As System.Windows.Forms.Label
    Friend WithEvents LblMeetpunt As System.Windows.Forms.Label
    Friend WithEvents LblGpsMetingNr As System.Windows.Forms.Label
    Friend WithEvents LboGpsMeetLocaties As System.Windows.Forms.ListBox
    Friend WithEvents LblGpsMeetpunten As System.Windows.Forms.Label
    Friend WithEvents CmdGpsMetingen As System.Windows.Forms.Button
    Friend WithEvents LocalSIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents CmdStop As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents CmdBewerkDitMeetpunt As System.Windows.Forms.MenuItem
    Friend WithEvents CmdVerwijderDitMeetpunt As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents CmdBewerkDeGpsIJklocatie As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents CmdNieuweGpsSerieMeting As System.Windows.Forms.MenuItem
    Friend WithEvents CmdVerwijderDezeGpsSerieMeting As System.Windows.Forms.MenuItem
    Friend WithEvents CmdGpsSettings As System.Windows.Forms.MenuItem
    Friend WithEvents CmdGpsGrafischeWeergave As System.Windows.Forms.MenuItem
    Friend WithEvents CboMeetpunten As System.Windows.Forms.ComboBox
    Friend WithEvents CboSerieType As System.Windows.Forms.ComboBox
    Friend WithEvents LblSerieType As System.Windows.Forms.Label
    Friend WithEvents TxtMeetpunten As System.Windows.Forms.TextBox
End Class
End Namespace
