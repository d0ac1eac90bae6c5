Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryForm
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
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.cmdCancel = New System.Windows.Forms.MenuItem()
        Me.cmdMenu1 = New System.Windows.Forms.MenuItem()
        Me.cmdBewerkenMonsternemers = New System.Windows.Forms.MenuItem()
        Me.cmdSelecterenMonsternemers = New System.Windows.Forms.MenuItem()
        Me.pnlAchtergrond = New System.Windows.Forms.Panel()
        Me.chkPos27 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkPos25 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.chkPos26 = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkPos23 = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkPos24 = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkPos21 = New System.Windows.Forms.CheckBox()
        Me.chkPos22 = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkPos20 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkPos19 = New System.Windows.Forms.CheckBox()
        Me.chkPos18 = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkPos16 = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkPos17 = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkPos14 = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkPos15 = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkPos12 = New System.Windows.Forms.CheckBox()
        Me.chkPos13 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkPos11 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkPos9 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkPos10 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkPos6 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkPos8 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkPos7 = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtBedrijf = New System.Windows.Forms.TextBox()
        Me.chkPos4 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkPos5 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkPos1 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkPos3 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkPos2 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNaam = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblVoegtoeBewerkMonsternemer = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.pnlAchtergrond.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.cmdCancel)
        Me.MainMenu1.MenuItems.Add(Me.cmdMenu1)
        '
        'cmdCancel
        '
        Me.cmdCancel.Text = "Option"
        '
        'cmdMenu1
        '
        Me.cmdMenu1.MenuItems.Add(Me.cmdBewerkenMonsternemers)
        Me.cmdMenu1.MenuItems.Add(Me.cmdSelecterenMonsternemers)
        Me.cmdMenu1.Text = "Selecteren"
        '
        'cmdBewerkenMonsternemers
        '
        Me.cmdBewerkenMonsternemers.Text = "Wijzig"
        '
        'cmdSelecterenMonsternemers
        '
        Me.cmdSelecterenMonsternemers.Text = "Versioneer"
        '
        'pnlAchtergrond
        '
        Me.pnlAchtergrond.Controls.Add(Me.chkPos27)
        Me.pnlAchtergrond.Controls.Add(Me.Label24)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos25)
        Me.pnlAchtergrond.Controls.Add(Me.Label25)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos26)
        Me.pnlAchtergrond.Controls.Add(Me.Label26)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos23)
        Me.pnlAchtergrond.Controls.Add(Me.Label27)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos24)
        Me.pnlAchtergrond.Controls.Add(Me.Label28)
        Me.pnlAchtergrond.Controls.Add(Me.Label29)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos21)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos22)
        Me.pnlAchtergrond.Controls.Add(Me.Label30)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos20)
        Me.pnlAchtergrond.Controls.Add(Me.Label22)
        Me.pnlAchtergrond.Controls.Add(Me.Label23)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos19)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos18)
        Me.pnlAchtergrond.Controls.Add(Me.Label17)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos16)
        Me.pnlAchtergrond.Controls.Add(Me.Label18)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos17)
        Me.pnlAchtergrond.Controls.Add(Me.Label19)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos14)
        Me.pnlAchtergrond.Controls.Add(Me.Label20)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos15)
        Me.pnlAchtergrond.Controls.Add(Me.Label21)
        Me.pnlAchtergrond.Controls.Add(Me.Label16)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos12)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos13)
        Me.pnlAchtergrond.Controls.Add(Me.Label14)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos11)
        Me.pnlAchtergrond.Controls.Add(Me.Label15)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos9)
        Me.pnlAchtergrond.Controls.Add(Me.Label1)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos10)
        Me.pnlAchtergrond.Controls.Add(Me.Label7)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos6)
        Me.pnlAchtergrond.Controls.Add(Me.Label10)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos8)
        Me.pnlAchtergrond.Controls.Add(Me.Label11)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos7)
        Me.pnlAchtergrond.Controls.Add(Me.Label12)
        Me.pnlAchtergrond.Controls.Add(Me.txtBedrijf)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos4)
        Me.pnlAchtergrond.Controls.Add(Me.Label8)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos5)
        Me.pnlAchtergrond.Controls.Add(Me.Label9)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos1)
        Me.pnlAchtergrond.Controls.Add(Me.Label6)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos3)
        Me.pnlAchtergrond.Controls.Add(Me.Label5)
        Me.pnlAchtergrond.Controls.Add(Me.chkPos2)
        Me.pnlAchtergrond.Controls.Add(Me.Label4)
        Me.pnlAchtergrond.Controls.Add(Me.Label3)
        Me.pnlAchtergrond.Controls.Add(Me.txtNaam)
        Me.pnlAchtergrond.Controls.Add(Me.Label2)
        Me.pnlAchtergrond.Controls.Add(Me.lblVoegtoeBewerkMonsternemer)
        Me.pnlAchtergrond.Controls.Add(Me.Label13)
        Me.pnlAchtergrond.Location = New System.Drawing.Point(0, 0)
        Me.pnlAchtergrond.Name = "pnlAchtergrond"
        Me.pnlAchtergrond.Size = New System.Drawing.Size(240, 268)
        '
        'chkPos27
        '
        Me.chkPos27.Location = New System.Drawing.Point(146, 242)
        Me.chkPos27.Name = "chkPos27"
        Me.chkPos27.Size = New System.Drawing.Size(19, 19)
        Me.chkPos27.TabIndex = 29
        Me.chkPos27.Visible = False
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(171, 246)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 21)
        Me.Label24.Text = "Meting"
        Me.Label24.Visible = False
        '
        'chkPos25
        '
        Me.chkPos25.Location = New System.Drawing.Point(146, 202)
        Me.chkPos25.Name = "chkPos25"
        Me.chkPos25.Size = New System.Drawing.Size(19, 19)
        Me.chkPos25.TabIndex = 23
        Me.chkPos25.Visible = False
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(171, 226)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 21)
        Me.Label25.Text = "Monitor"
        Me.Label25.Visible = False
        '
        'chkPos26
        '
        Me.chkPos26.Location = New System.Drawing.Point(146, 222)
        Me.chkPos26.Name = "chkPos26"
        Me.chkPos26.Size = New System.Drawing.Size(19, 19)
        Me.chkPos26.TabIndex = 26
        Me.chkPos26.Visible = False
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(171, 206)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 21)
        Me.Label26.Text = "Particolato"
        Me.Label26.Visible = False
        '
        'chkPos23
        '
        Me.chkPos23.Location = New System.Drawing.Point(146, 162)
        Me.chkPos23.Name = "chkPos23"
        Me.chkPos23.Size = New System.Drawing.Size(19, 19)
        Me.chkPos23.TabIndex = 17
        Me.chkPos23.Visible = False
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(171, 186)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 21)
        Me.Label27.Text = "Etiqueta"
        Me.Label27.Visible = False
        '
        'chkPos24
        '
        Me.chkPos24.Location = New System.Drawing.Point(146, 182)
        Me.chkPos24.Name = "chkPos24"
        Me.chkPos24.Size = New System.Drawing.Size(19, 19)
        Me.chkPos24.TabIndex = 20
        Me.chkPos24.Visible = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(171, 166)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(61, 21)
        Me.Label28.Text = "Cornea"
        Me.Label28.Visible = False
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(171, 125)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(66, 21)
        Me.Label29.Text = "Semen"
        Me.Label29.Visible = False
        '
        'chkPos21
        '
        Me.chkPos21.Location = New System.Drawing.Point(146, 121)
        Me.chkPos21.Name = "chkPos21"
        Me.chkPos21.Size = New System.Drawing.Size(19, 19)
        Me.chkPos21.TabIndex = 11
        Me.chkPos21.Visible = False
        '
        'chkPos22
        '
        Me.chkPos22.Location = New System.Drawing.Point(146, 141)
        Me.chkPos22.Name = "chkPos22"
        Me.chkPos22.Size = New System.Drawing.Size(19, 19)
        Me.chkPos22.TabIndex = 14
        Me.chkPos22.Visible = False
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(171, 145)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 21)
        Me.Label30.Text = ""
        Me.Label30.Visible = False
        '
        'chkPos20
        '
        Me.chkPos20.Location = New System.Drawing.Point(146, 101)
        Me.chkPos20.Name = "chkPos20"
        Me.chkPos20.Size = New System.Drawing.Size(19, 19)
        Me.chkPos20.TabIndex = 8
        Me.chkPos20.Visible = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(171, 105)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 21)
        Me.Label22.Text = "Aria"
        Me.Label22.Visible = False
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(171, 85)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 21)
        Me.Label23.Text = "Parete"
        Me.Label23.Visible = False
        '
        'chkPos19
        '
        Me.chkPos19.Location = New System.Drawing.Point(146, 81)
        Me.chkPos19.Name = "chkPos19"
        Me.chkPos19.Size = New System.Drawing.Size(19, 19)
        Me.chkPos19.TabIndex = 5
        Me.chkPos19.Visible = False
        '
        'chkPos18
        '
        Me.chkPos18.Location = New System.Drawing.Point(73, 242)
        Me.chkPos18.Name = "chkPos18"
        Me.chkPos18.Size = New System.Drawing.Size(19, 19)
        Me.chkPos18.TabIndex = 28
        Me.chkPos18.Visible = False
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(98, 246)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 21)
        Me.Label17.Text = "Secchezza"
        Me.Label17.Visible = False
        '
        'chkPos16
        '
        Me.chkPos16.Location = New System.Drawing.Point(73, 202)
        Me.chkPos16.Name = "chkPos16"
        Me.chkPos16.Size = New System.Drawing.Size(19, 19)
        Me.chkPos16.TabIndex = 22
        Me.chkPos16.Visible = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(98, 226)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 21)
        Me.Label18.Text = "Tarso"
        Me.Label18.Visible = False
        '
        'chkPos17
        '
        Me.chkPos17.Location = New System.Drawing.Point(73, 222)
        Me.chkPos17.Name = "chkPos17"
        Me.chkPos17.Size = New System.Drawing.Size(19, 19)
        Me.chkPos17.TabIndex = 25
        Me.chkPos17.Visible = False
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(98, 206)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 21)
        Me.Label19.Text = "Waste"
        Me.Label19.Visible = False
        '
        'chkPos14
        '
        Me.chkPos14.Location = New System.Drawing.Point(73, 162)
        Me.chkPos14.Name = "chkPos14"
        Me.chkPos14.Size = New System.Drawing.Size(19, 19)
        Me.chkPos14.TabIndex = 16
        Me.chkPos14.Visible = False
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(98, 186)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 21)
        Me.Label20.Text = "Test"
        Me.Label20.Visible = False
        '
        'chkPos15
        '
        Me.chkPos15.Location = New System.Drawing.Point(73, 182)
        Me.chkPos15.Name = "chkPos15"
        Me.chkPos15.Size = New System.Drawing.Size(19, 19)
        Me.chkPos15.TabIndex = 19
        Me.chkPos15.Visible = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(98, 166)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 21)
        Me.Label21.Text = "Suture"
        Me.Label21.Visible = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(98, 125)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 21)
        Me.Label16.Text = "Filter"
        '
        'chkPos12
        '
        Me.chkPos12.Location = New System.Drawing.Point(73, 121)
        Me.chkPos12.Name = "chkPos12"
        Me.chkPos12.Size = New System.Drawing.Size(19, 19)
        Me.chkPos12.TabIndex = 10
        '
        'chkPos13
        '
        Me.chkPos13.Location = New System.Drawing.Point(2, 241)
        Me.chkPos13.Name = "chkPos13"
        Me.chkPos13.Size = New System.Drawing.Size(19, 19)
        Me.chkPos13.TabIndex = 27
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(98, 105)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 21)
        Me.Label14.Text = "Totaal"
        '
        'chkPos11
        '
        Me.chkPos11.Location = New System.Drawing.Point(73, 101)
        Me.chkPos11.Name = "chkPos11"
        Me.chkPos11.Size = New System.Drawing.Size(19, 19)
        Me.chkPos11.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(27, 245)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 21)
        Me.Label15.Text = ""
        '
        'chkPos9
        '
        Me.chkPos9.Location = New System.Drawing.Point(73, 141)
        Me.chkPos9.Name = "chkPos9"
        Me.chkPos9.Size = New System.Drawing.Size(19, 19)
        Me.chkPos9.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(98, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 21)
        Me.Label1.Text = "Sopra"
        '
        'chkPos10
        '
        Me.chkPos10.Location = New System.Drawing.Point(73, 81)
        Me.chkPos10.Name = "chkPos10"
        Me.chkPos10.Size = New System.Drawing.Size(19, 19)
        Me.chkPos10.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(98, 145)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 21)
        Me.Label7.Text = "Verso Sud"
        '
        'chkPos6
        '
        Me.chkPos6.Location = New System.Drawing.Point(2, 201)
        Me.chkPos6.Name = "chkPos6"
        Me.chkPos6.Size = New System.Drawing.Size(19, 19)
        Me.chkPos6.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(27, 145)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 21)
        Me.Label10.Text = "Campione"
        '
        'chkPos8
        '
        Me.chkPos8.Location = New System.Drawing.Point(2, 141)
        Me.chkPos8.Name = "chkPos8"
        Me.chkPos8.Size = New System.Drawing.Size(19, 19)
        Me.chkPos8.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(27, 225)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 21)
        Me.Label11.Text = "Filtro"
        '
        'chkPos7
        '
        Me.chkPos7.Location = New System.Drawing.Point(2, 221)
        Me.chkPos7.Name = "chkPos7"
        Me.chkPos7.Size = New System.Drawing.Size(19, 19)
        Me.chkPos7.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(27, 205)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 21)
        Me.Label12.Text = "Bruciatore"
        '
        'txtBedrijf
        '
        Me.txtBedrijf.Location = New System.Drawing.Point(93, 41)
        Me.txtBedrijf.MaxLength = 100
        Me.txtBedrijf.Name = "txtBedrijf"
        Me.txtBedrijf.Size = New System.Drawing.Size(128, 21)
        Me.txtBedrijf.TabIndex = 2
        '
        'chkPos4
        '
        Me.chkPos4.Location = New System.Drawing.Point(2, 161)
        Me.chkPos4.Name = "chkPos4"
        Me.chkPos4.Size = New System.Drawing.Size(19, 19)
        Me.chkPos4.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(27, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 21)
        Me.Label8.Text = ""
        '
        'chkPos5
        '
        Me.chkPos5.Location = New System.Drawing.Point(2, 181)
        Me.chkPos5.Name = "chkPos5"
        Me.chkPos5.Size = New System.Drawing.Size(19, 19)
        Me.chkPos5.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(27, 165)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 21)
        Me.Label9.Text = "Verso Nord"
        '
        'chkPos1
        '
        Me.chkPos1.Location = New System.Drawing.Point(2, 81)
        Me.chkPos1.Name = "chkPos1"
        Me.chkPos1.Size = New System.Drawing.Size(19, 19)
        Me.chkPos1.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(27, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 21)
        Me.Label6.Text = "Articolaziona"
        '
        'chkPos3
        '
        Me.chkPos3.Location = New System.Drawing.Point(2, 121)
        Me.chkPos3.Name = "chkPos3"
        Me.chkPos3.Size = New System.Drawing.Size(19, 19)
        Me.chkPos3.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(27, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 21)
        Me.Label5.Text = "Totale"
        '
        'chkPos2
        '
        Me.chkPos2.Location = New System.Drawing.Point(2, 101)
        Me.chkPos2.Name = "chkPos2"
        Me.chkPos2.Size = New System.Drawing.Size(19, 19)
        Me.chkPos2.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(27, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 21)
        Me.Label4.Text = "Posizione"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 21)
        Me.Label3.Text = "Bedrijf"
        '
        'txtNaam
        '
        Me.txtNaam.Location = New System.Drawing.Point(93, 21)
        Me.txtNaam.MaxLength = 100
        Me.txtNaam.Name = "txtNaam"
        Me.txtNaam.Size = New System.Drawing.Size(128, 21)
        Me.txtNaam.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 21)
        Me.Label2.Text = "Materiale"
        '
        'lblVoegtoeBewerkMonsternemer
        '
        Me.lblVoegtoeBewerkMonsternemer.Location = New System.Drawing.Point(4, 3)
        Me.lblVoegtoeBewerkMonsternemer.Name = "lblVoegtoeBewerkMonsternemer"
        Me.lblVoegtoeBewerkMonsternemer.Size = New System.Drawing.Size(208, 21)
        Me.lblVoegtoeBewerkMonsternemer.Text = "Sopra"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(4, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(217, 21)
        Me.Label13.Text = "Verso"
        '
        'EntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlAchtergrond)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "EntryForm"
        Me.Text = "Monsternemer"
        Me.pnlAchtergrond.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlAchtergrond As System.Windows.Forms.Panel
    Friend WithEvents txtBedrijf As System.Windows.Forms.TextBox
    Friend WithEvents chkPos1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNaam As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkPos3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkPos2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.MenuItem
    Friend WithEvents cmdMenu1 As System.Windows.Forms.MenuItem
    Friend WithEvents chkPos4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkPos5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblVoegtoeBewerkMonsternemer As System.Windows.Forms.Label
    Friend WithEvents chkPos9 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPos10 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkPos6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkPos8 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkPos7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents cmdBewerkenMonsternemers As System.Windows.Forms.MenuItem
    Friend WithEvents cmdSelecterenMonsternemers As System.Windows.Forms.MenuItem
    Friend WithEvents chkPos13 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkPos11 As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkPos12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPos20 As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkPos19 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPos18 As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkPos16 As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkPos17 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkPos14 As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkPos15 As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkPos27 As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents chkPos25 As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents chkPos26 As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents chkPos23 As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkPos24 As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents chkPos21 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPos22 As System.Windows.Forms.CheckBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
End Class
End Namespace
