Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
    Private MainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.cmdExit = New System.Windows.Forms.MenuItem
        Me.cmdMenu = New System.Windows.Forms.MenuItem
        Me.cmdTaal = New System.Windows.Forms.MenuItem
        Me.cmdDeutch = New System.Windows.Forms.MenuItem
        Me.cmdEnglish = New System.Windows.Forms.MenuItem
        Me.cmdFrancais = New System.Windows.Forms.MenuItem
        Me.cmdNederlands = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.cmdGebruikersToevoegen = New System.Windows.Forms.MenuItem
        Me.cmdGebruikersBewerken = New System.Windows.Forms.MenuItem
        Me.cmdGebruikersSelecteren = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.cmdEmailSettings = New System.Windows.Forms.MenuItem
        Me.cmdGpsSettings = New System.Windows.Forms.MenuItem
        Me.cmdAbout = New System.Windows.Forms.MenuItem
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.cmdAfsluiten = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.cmdBestand = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.CloseGpsComportTimer = New System.Windows.Forms.Timer
        Me.pnlAchtergrond = New System.Windows.Forms.Panel
        Me.picStart = New System.Windows.Forms.PictureBox
        Me.lblVersie = New System.Windows.Forms.Label
        Me.picBackground = New System.Windows.Forms.PictureBox
        Me.SerialGpsPort = New System.IO.Ports.SerialPort(Me.components)
        Me.cmdDiverseBoorstaatSettings = New System.Windows.Forms.MenuItem
        Me.pnlAchtergrond.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.cmdExit)
        Me.MainMenu1.MenuItems.Add(Me.cmdMenu)
        '
        'cmdExit
        '
        Me.cmdExit.Text = "Exit"
        '
        'cmdMenu
        '
        Me.cmdMenu.MenuItems.Add(Me.cmdTaal)
        Me.cmdMenu.MenuItems.Add(Me.MenuItem6)
        Me.cmdMenu.MenuItems.Add(Me.MenuItem12)
        Me.cmdMenu.MenuItems.Add(Me.cmdAbout)
        Me.cmdMenu.Text = "Menu"
        '
        'cmdTaal
        '
        Me.cmdTaal.MenuItems.Add(Me.cmdDeutch)
        Me.cmdTaal.MenuItems.Add(Me.cmdEnglish)
        Me.cmdTaal.MenuItems.Add(Me.cmdFrancais)
        Me.cmdTaal.MenuItems.Add(Me.cmdNederlands)
        Me.cmdTaal.Text = "Language"
        '
        'cmdDeutch
        '
        Me.cmdDeutch.Enabled = False
        Me.cmdDeutch.Text = "Deutch"
        '
        'cmdEnglish
        '
        Me.cmdEnglish.Enabled = False
        Me.cmdEnglish.Text = "English"
        '
        'cmdFrancais
        '
        Me.cmdFrancais.Enabled = False
        Me.cmdFrancais.Text = "Français"
        '
        'cmdNederlands
        '
        Me.cmdNederlands.Text = "Nederlands"
        '
        'MenuItem6
        '
        Me.MenuItem6.MenuItems.Add(Me.cmdGebruikersToevoegen)
        Me.MenuItem6.MenuItems.Add(Me.cmdGebruikersBewerken)
        Me.MenuItem6.MenuItems.Add(Me.cmdGebruikersSelecteren)
        Me.MenuItem6.Text = "Diverse boorstaat settings"
        '
        'cmdGebruikersToevoegen
        '
        Me.cmdGebruikersToevoegen.Text = "Gebruikersinstelllingen"
        '
        'cmdGebruikersBewerken
        '
        Me.cmdGebruikersBewerken.Text = "Gebruikers aanmaken"
        '
        'cmdGebruikersSelecteren
        '
        Me.cmdGebruikersSelecteren.Text = "Gerbuiker activeren/deactiveren"
        '
        'MenuItem12
        '
        Me.MenuItem12.MenuItems.Add(Me.cmdEmailSettings)
        Me.MenuItem12.MenuItems.Add(Me.cmdGpsSettings)
        Me.MenuItem12.MenuItems.Add(Me.cmdDiverseBoorstaatSettings)
        Me.MenuItem12.Text = Global.[Shared].StringDecryptor.DecodeString(1261223023)
        '
        'cmdEmailSettings
        '
        Me.cmdEmailSettings.Text = "Email settings"
        '
        'cmdGpsSettings
        '
        Me.cmdGpsSettings.Text = "GPS settings"
        '
        'cmdAbout
        '
        Me.cmdAbout.Text = "About"
        '
        'cmdAfsluiten
        '
        Me.cmdAfsluiten.Text = "Exit"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "Add user"
        '
        'cmdBestand
        '
        Me.cmdBestand.Text = "Bestand"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "Modify user"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Menu"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "Users"
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.Text = "Instellingen"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "Select user"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Users"
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "Config"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "Add"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "Delete user"
        '
        'CloseGpsComportTimer
        '
        Me.CloseGpsComportTimer.Interval = 300000
        '
        'pnlAchtergrond
        '
        Me.pnlAchtergrond.Controls.Add(Me.picStart)
        Me.pnlAchtergrond.Controls.Add(Me.lblVersie)
        Me.pnlAchtergrond.Controls.Add(Me.picBackground)
        Me.pnlAchtergrond.Location = New System.Drawing.Point(0, 0)
        Me.pnlAchtergrond.Name = "pnlAchtergrond"
        Me.pnlAchtergrond.Size = New System.Drawing.Size(240, 268)
        '
        'picStart
        '
        Me.picStart.Image = CType(resources.GetObject("picStart.Image"), System.Drawing.Image)
        Me.picStart.Location = New System.Drawing.Point(67, 222)
        Me.picStart.Name = "picStart"
        Me.picStart.Size = New System.Drawing.Size(77, 39)
        Me.picStart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblVersie
        '
        Me.lblVersie.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblVersie.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblVersie.Location = New System.Drawing.Point(109, 144)
        Me.lblVersie.Name = "lblVersie"
        Me.lblVersie.Size = New System.Drawing.Size(123, 18)
        Me.lblVersie.Text = "version 5.0"
        Me.lblVersie.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picBackground
        '
        Me.picBackground.Image = CType(resources.GetObject("picBackground.Image"), System.Drawing.Image)
        Me.picBackground.Location = New System.Drawing.Point(0, 0)
        Me.picBackground.Name = "picBackground"
        Me.picBackground.Size = New System.Drawing.Size(240, 268)
        Me.picBackground.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'SerialGpsPort
        '
        Me.SerialGpsPort.WriteTimeout = 500
        '
        'cmdDiverseBoorstaatSettings
        '
        Me.cmdDiverseBoorstaatSettings.Text = "Overige instellingen"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlAchtergrond)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "MainForm"
        Me.Text = "Smart.Field"
        Me.pnlAchtergrond.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents cmdExit As System.Windows.Forms.MenuItem
    Friend WithEvents cmdMenu As System.Windows.Forms.MenuItem
    Friend WithEvents cmdAfsluiten As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdBestand As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdTaal As System.Windows.Forms.MenuItem
    Friend WithEvents cmdDeutch As System.Windows.Forms.MenuItem
    Friend WithEvents cmdEnglish As System.Windows.Forms.MenuItem
    Friend WithEvents cmdFrancais As System.Windows.Forms.MenuItem
    Friend WithEvents cmdNederlands As System.Windows.Forms.MenuItem
    Friend WithEvents cmdAbout As System.Windows.Forms.MenuItem
    Friend WithEvents CloseGpsComportTimer As System.Windows.Forms.Timer
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents picBackground As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersie As System.Windows.Forms.Label
    Friend WithEvents picStart As System.Windows.Forms.PictureBox
    Friend WithEvents cmdGpsSettings As System.Windows.Forms.MenuItem
    Friend WithEvents SerialGpsPort As System.IO.Ports.SerialPort
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdGebruikersToevoegen As System.Windows.Forms.MenuItem
    Friend WithEvents cmdGebruikersBewerken As System.Windows.Forms.MenuItem
    Friend WithEvents cmdGebruikersSelecteren As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdEmailSettings As System.Windows.Forms.MenuItem
    Friend WithEvents cmdDiverseBoorstaatSettings As System.Windows.Forms.MenuItem
End Class
End Namespace
