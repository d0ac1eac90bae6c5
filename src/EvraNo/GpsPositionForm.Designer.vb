Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GpsPositionForm
    Inherits System.Windows.Forms.Form

    'Het formulier overschrijft Dispose voor het opschonen van de componentenlijst.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Vereist door de Windows Form-ontwerper
    Private components As System.ComponentModel.IContainer
    Private MainMenu As System.Windows.Forms.MainMenu

    'OPMERKING: de volgende procedure is vereist door de Windows Form-ontwerper
    'Kan worden gewijzigd via het Windows Form-Ontwerp.  
    'Gebruik de code-editor niet om deze te wijzigen.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.cmdCancel = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.cmdTestGpsOntvanger = New System.Windows.Forms.MenuItem
        Me.cmdGpsSettings = New System.Windows.Forms.MenuItem
        Me.pnlAchtergrond = New System.Windows.Forms.Panel
        Me.lblDopNaukeurigheid = New System.Windows.Forms.Label
        Me.lblSatFixString = New System.Windows.Forms.Label
        Me.lblEasting = New System.Windows.Forms.Label
        Me.lblNorting = New System.Windows.Forms.Label
        Me.lblTitelNorthing = New System.Windows.Forms.Label
        Me.lblTitelEasting = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblGrid = New System.Windows.Forms.Label
        Me.cmdUseGpsPositie = New System.Windows.Forms.Button
        Me.lblLatitude = New System.Windows.Forms.Label
        Me.lblProgress = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblNaukeurigheid = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblLongitude = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblTrackedSatellites = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblFixObtained = New System.Windows.Forms.Label
        Me.ReadGpsComportDataTimer = New System.Windows.Forms.Timer
        Me.pnlAchtergrond.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.Add(Me.cmdCancel)
        Me.MainMenu.MenuItems.Add(Me.MenuItem2)
        '
        'cmdCancel
        '
        Me.cmdCancel.Text = "Anuleren"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.cmdTestGpsOntvanger)
        Me.MenuItem2.MenuItems.Add(Me.cmdGpsSettings)
        Me.MenuItem2.Text = "Options"
        '
        'cmdTestGpsOntvanger
        '
        Me.cmdTestGpsOntvanger.Text = "OK"
        '
        'cmdGpsSettings
        '
        Me.cmdGpsSettings.Text = "Instellingen"
        '
        'pnlAchtergrond
        '
        Me.pnlAchtergrond.Controls.Add(Me.lblDopNaukeurigheid)
        Me.pnlAchtergrond.Controls.Add(Me.lblSatFixString)
        Me.pnlAchtergrond.Controls.Add(Me.lblEasting)
        Me.pnlAchtergrond.Controls.Add(Me.lblNorting)
        Me.pnlAchtergrond.Controls.Add(Me.lblTitelNorthing)
        Me.pnlAchtergrond.Controls.Add(Me.lblTitelEasting)
        Me.pnlAchtergrond.Controls.Add(Me.Label7)
        Me.pnlAchtergrond.Controls.Add(Me.lblGrid)
        Me.pnlAchtergrond.Controls.Add(Me.cmdUseGpsPositie)
        Me.pnlAchtergrond.Controls.Add(Me.lblLatitude)
        Me.pnlAchtergrond.Controls.Add(Me.lblProgress)
        Me.pnlAchtergrond.Controls.Add(Me.Label4)
        Me.pnlAchtergrond.Controls.Add(Me.Label3)
        Me.pnlAchtergrond.Controls.Add(Me.lblNaukeurigheid)
        Me.pnlAchtergrond.Controls.Add(Me.Label6)
        Me.pnlAchtergrond.Controls.Add(Me.lblLongitude)
        Me.pnlAchtergrond.Controls.Add(Me.label2)
        Me.pnlAchtergrond.Controls.Add(Me.label1)
        Me.pnlAchtergrond.Controls.Add(Me.Label8)
        Me.pnlAchtergrond.Controls.Add(Me.lblTrackedSatellites)
        Me.pnlAchtergrond.Controls.Add(Me.Label5)
        Me.pnlAchtergrond.Controls.Add(Me.Label26)
        Me.pnlAchtergrond.Controls.Add(Me.lblFixObtained)
        Me.pnlAchtergrond.Location = New System.Drawing.Point(0, 0)
        Me.pnlAchtergrond.Name = "pnlAchtergrond"
        Me.pnlAchtergrond.Size = New System.Drawing.Size(240, 268)
        '
        'lblDopNaukeurigheid
        '
        Me.lblDopNaukeurigheid.Font = New System.Drawing.Font("Garamond", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblDopNaukeurigheid.Location = New System.Drawing.Point(71, 245)
        Me.lblDopNaukeurigheid.Name = "lblDopNaukeurigheid"
        Me.lblDopNaukeurigheid.Size = New System.Drawing.Size(169, 20)
        Me.lblDopNaukeurigheid.Text = "Label18"
        '
        'lblSatFixString
        '
        Me.lblSatFixString.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblSatFixString.Location = New System.Drawing.Point(101, 231)
        Me.lblSatFixString.Name = "lblSatFixString"
        Me.lblSatFixString.Size = New System.Drawing.Size(87, 20)
        Me.lblSatFixString.Text = "Label15"
        Me.lblSatFixString.Visible = False
        '
        'lblEasting
        '
        Me.lblEasting.Location = New System.Drawing.Point(73, 118)
        Me.lblEasting.Name = "lblEasting"
        Me.lblEasting.Size = New System.Drawing.Size(161, 21)
        Me.lblEasting.Text = "Label21"
        '
        'lblNorting
        '
        Me.lblNorting.Location = New System.Drawing.Point(73, 138)
        Me.lblNorting.Name = "lblNorting"
        Me.lblNorting.Size = New System.Drawing.Size(161, 21)
        Me.lblNorting.Text = "lblNorting"
        '
        'lblTitelNorthing
        '
        Me.lblTitelNorthing.Location = New System.Drawing.Point(6, 140)
        Me.lblTitelNorthing.Name = "lblTitelNorthing"
        Me.lblTitelNorthing.Size = New System.Drawing.Size(73, 21)
        Me.lblTitelNorthing.Text = "Northing:"
        '
        'lblTitelEasting
        '
        Me.lblTitelEasting.Location = New System.Drawing.Point(6, 120)
        Me.lblTitelEasting.Name = "lblTitelEasting"
        Me.lblTitelEasting.Size = New System.Drawing.Size(53, 21)
        Me.lblTitelEasting.Text = "Easting:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Garamond", 9.0!, System.Drawing.FontStyle.Underline)
        Me.Label7.Location = New System.Drawing.Point(6, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(217, 21)
        Me.Label7.Text = "Coordinaten"
        '
        'lblGrid
        '
        Me.lblGrid.Font = New System.Drawing.Font("Garamond", 9.0!, System.Drawing.FontStyle.Underline)
        Me.lblGrid.Location = New System.Drawing.Point(6, 100)
        Me.lblGrid.Name = "lblGrid"
        Me.lblGrid.Size = New System.Drawing.Size(228, 21)
        Me.lblGrid.Text = "Satelietinformatie"
        '
        'cmdUseGpsPositie
        '
        Me.cmdUseGpsPositie.Location = New System.Drawing.Point(31, 167)
        Me.cmdUseGpsPositie.Name = "cmdUseGpsPositie"
        Me.cmdUseGpsPositie.Size = New System.Drawing.Size(170, 20)
        Me.cmdUseGpsPositie.TabIndex = 11
        Me.cmdUseGpsPositie.Text = "Gebruik positie"
        '
        'lblLatitude
        '
        Me.lblLatitude.Location = New System.Drawing.Point(73, 60)
        Me.lblLatitude.Name = "lblLatitude"
        Me.lblLatitude.Size = New System.Drawing.Size(161, 21)
        Me.lblLatitude.Text = "Label11"
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(85, 2)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(138, 20)
        Me.lblProgress.Text = "label2"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(3, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 20)
        Me.Label4.Text = "Lengte"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        '
        'lblNaukeurigheid
        '
        Me.lblNaukeurigheid.Location = New System.Drawing.Point(115, 21)
        Me.lblNaukeurigheid.Name = "lblNaukeurigheid"
        Me.lblNaukeurigheid.Size = New System.Drawing.Size(117, 21)
        Me.lblNaukeurigheid.Text = "Gps-ontvanger"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 21)
        Me.Label6.Text = "Status GpsOntvanger:"
        '
        'lblLongitude
        '
        Me.lblLongitude.Location = New System.Drawing.Point(73, 80)
        Me.lblLongitude.Name = "lblLongitude"
        Me.lblLongitude.Size = New System.Drawing.Size(161, 21)
        Me.lblLongitude.Text = "Label6"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(6, 80)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(73, 21)
        Me.label2.Text = "Longitude:"
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(6, 60)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(53, 21)
        Me.label1.Text = ""
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(3, 245)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 20)
        Me.Label8.Text = "Label14"
        '
        'lblTrackedSatellites
        '
        Me.lblTrackedSatellites.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTrackedSatellites.Location = New System.Drawing.Point(71, 229)
        Me.lblTrackedSatellites.Name = "lblTrackedSatellites"
        Me.lblTrackedSatellites.Size = New System.Drawing.Size(18, 20)
        Me.lblTrackedSatellites.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(3, 229)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 20)
        Me.Label5.Text = "Label5"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label26.Location = New System.Drawing.Point(3, 198)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(231, 35)
        Me.Label26.Text = "Yellow = Geschat, DPOS sub-optimaal, enkel type punt raderen na bevestiging."
        '
        'lblFixObtained
        '
        Me.lblFixObtained.Font = New System.Drawing.Font("Garamond", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblFixObtained.Location = New System.Drawing.Point(211, 231)
        Me.lblFixObtained.Name = "lblFixObtained"
        Me.lblFixObtained.Size = New System.Drawing.Size(26, 20)
        Me.lblFixObtained.Text = ""
        '
        'ReadGpsComportDataTimer
        '
        Me.ReadGpsComportDataTimer.Interval = 1000
        '
        'GpsPositionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlAchtergrond)
        Me.Menu = Me.MainMenu
        Me.Name = "GpsPositionForm"
        Me.Text = "frmG02"
        Me.pnlAchtergrond.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents ReadGpsComportDataTimer As System.Windows.Forms.Timer
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Private WithEvents lblLongitude As System.Windows.Forms.Label
    Private WithEvents lblLatitude As System.Windows.Forms.Label
    Private WithEvents lblNaukeurigheid As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.MenuItem
    Friend WithEvents lblDopNaukeurigheid As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdTestGpsOntvanger As System.Windows.Forms.MenuItem
    Friend WithEvents cmdUseGpsPositie As System.Windows.Forms.Button
    Private WithEvents lblEasting As System.Windows.Forms.Label
    Private WithEvents lblNorting As System.Windows.Forms.Label
    Private WithEvents lblTitelNorthing As System.Windows.Forms.Label
    Private WithEvents lblTitelEasting As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents lblGrid As System.Windows.Forms.Label
    Friend WithEvents lblTrackedSatellites As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblSatFixString As System.Windows.Forms.Label
    Friend WithEvents cmdGpsSettings As System.Windows.Forms.MenuItem
    Friend WithEvents lblFixObtained As System.Windows.Forms.Label
End Class
End Namespace
