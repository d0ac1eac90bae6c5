Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmartFieldForm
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
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MainMenuItem = New System.Windows.Forms.MenuItem
        Me.SecondaryMenuItem = New System.Windows.Forms.MenuItem
        Me.AddMonsterDataMenuItem = New System.Windows.Forms.MenuItem
        Me.SelectMonsterDataMenuItem = New System.Windows.Forms.MenuItem
        Me.DeleteMonsterMenuItem = New System.Windows.Forms.MenuItem
        Me.BackgroundPanel = New System.Windows.Forms.Panel
        Me.Position27CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel24 = New System.Windows.Forms.Label
        Me.Position25CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel25 = New System.Windows.Forms.Label
        Me.Position26CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel26 = New System.Windows.Forms.Label
        Me.Position23CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel27 = New System.Windows.Forms.Label
        Me.Position24CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel28 = New System.Windows.Forms.Label
        Me.CaptionLabel29 = New System.Windows.Forms.Label
        Me.Position21CheckBox = New System.Windows.Forms.CheckBox
        Me.Position22CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel30 = New System.Windows.Forms.Label
        Me.Position20CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel22 = New System.Windows.Forms.Label
        Me.CaptionLabel23 = New System.Windows.Forms.Label
        Me.Position19CheckBox = New System.Windows.Forms.CheckBox
        Me.Position18CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel17 = New System.Windows.Forms.Label
        Me.Position16CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel18 = New System.Windows.Forms.Label
        Me.Position17CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel19 = New System.Windows.Forms.Label
        Me.Position14CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel20 = New System.Windows.Forms.Label
        Me.Position15CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel21 = New System.Windows.Forms.Label
        Me.CaptionLabel16 = New System.Windows.Forms.Label
        Me.Position12CheckBox = New System.Windows.Forms.CheckBox
        Me.Position13CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel14 = New System.Windows.Forms.Label
        Me.Position11CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel15 = New System.Windows.Forms.Label
        Me.Position9CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel1 = New System.Windows.Forms.Label
        Me.Position10CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel7 = New System.Windows.Forms.Label
        Me.Position6CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel10 = New System.Windows.Forms.Label
        Me.Position8CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel11 = New System.Windows.Forms.Label
        Me.Position7CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel12 = New System.Windows.Forms.Label
        Me.Position4CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel8 = New System.Windows.Forms.Label
        Me.Position5CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel9 = New System.Windows.Forms.Label
        Me.Position1CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel6 = New System.Windows.Forms.Label
        Me.Position3CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel5 = New System.Windows.Forms.Label
        Me.Position2CheckBox = New System.Windows.Forms.CheckBox
        Me.CaptionLabel4 = New System.Windows.Forms.Label
        Me.NameComboBox = New System.Windows.Forms.ComboBox
        Me.CompanyTextBox = New System.Windows.Forms.TextBox
        Me.CaptionLabel3 = New System.Windows.Forms.Label
        Me.CaptionLabel2 = New System.Windows.Forms.Label
        Me.EditMonsterDataLabel = New System.Windows.Forms.Label
        Me.CaptionLabel13 = New System.Windows.Forms.Label
        Me.SoftInputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MainMenuItem)
        Me.MainMenu1.MenuItems.Add(Me.SecondaryMenuItem)
        '
        'MainMenuItem
        '
        Me.MainMenuItem.Text = "Afsluiten"
        '
        'SecondaryMenuItem
        '
        Me.SecondaryMenuItem.MenuItems.Add(Me.AddMonsterDataMenuItem)
        Me.SecondaryMenuItem.MenuItems.Add(Me.SelectMonsterDataMenuItem)
        Me.SecondaryMenuItem.MenuItems.Add(Me.DeleteMonsterMenuItem)
        Me.SecondaryMenuItem.Text = "Menu"
        '
        'AddMonsterDataMenuItem
        '
        Me.AddMonsterDataMenuItem.Text = "Monsternemer toevoegen"
        '
        'SelectMonsterDataMenuItem
        '
        Me.SelectMonsterDataMenuItem.Text = "Monsternemer selecteren"
        '
        'DeleteMonsterMenuItem
        '
        Me.DeleteMonsterMenuItem.Text = "Monsternemer verwijderen"
        '
        'BackgroundPanel
        '
        Me.BackgroundPanel.Controls.Add(Me.Position27CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel24)
        Me.BackgroundPanel.Controls.Add(Me.Position25CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel25)
        Me.BackgroundPanel.Controls.Add(Me.Position26CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel26)
        Me.BackgroundPanel.Controls.Add(Me.Position23CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel27)
        Me.BackgroundPanel.Controls.Add(Me.Position24CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel28)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel29)
        Me.BackgroundPanel.Controls.Add(Me.Position21CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.Position22CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel30)
        Me.BackgroundPanel.Controls.Add(Me.Position20CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel22)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel23)
        Me.BackgroundPanel.Controls.Add(Me.Position19CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.Position18CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel17)
        Me.BackgroundPanel.Controls.Add(Me.Position16CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel18)
        Me.BackgroundPanel.Controls.Add(Me.Position17CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel19)
        Me.BackgroundPanel.Controls.Add(Me.Position14CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel20)
        Me.BackgroundPanel.Controls.Add(Me.Position15CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel21)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel16)
        Me.BackgroundPanel.Controls.Add(Me.Position12CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.Position13CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel14)
        Me.BackgroundPanel.Controls.Add(Me.Position11CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel15)
        Me.BackgroundPanel.Controls.Add(Me.Position9CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel1)
        Me.BackgroundPanel.Controls.Add(Me.Position10CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel7)
        Me.BackgroundPanel.Controls.Add(Me.Position6CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel10)
        Me.BackgroundPanel.Controls.Add(Me.Position8CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel11)
        Me.BackgroundPanel.Controls.Add(Me.Position7CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel12)
        Me.BackgroundPanel.Controls.Add(Me.Position4CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel8)
        Me.BackgroundPanel.Controls.Add(Me.Position5CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel9)
        Me.BackgroundPanel.Controls.Add(Me.Position1CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel6)
        Me.BackgroundPanel.Controls.Add(Me.Position3CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel5)
        Me.BackgroundPanel.Controls.Add(Me.Position2CheckBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel4)
        Me.BackgroundPanel.Controls.Add(Me.NameComboBox)
        Me.BackgroundPanel.Controls.Add(Me.CompanyTextBox)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel3)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel2)
        Me.BackgroundPanel.Controls.Add(Me.EditMonsterDataLabel)
        Me.BackgroundPanel.Controls.Add(Me.CaptionLabel13)
        Me.BackgroundPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPanel.Name = "pnlAchtergrond"
        Me.BackgroundPanel.Size = New System.Drawing.Size(240, 268)
        '
        'Position27CheckBox
        '
        Me.Position27CheckBox.Location = New System.Drawing.Point(147, 243)
        Me.Position27CheckBox.Name = "chkPos27"
        Me.Position27CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position27CheckBox.TabIndex = 29
        Me.Position27CheckBox.Visible = False
        '
        'CaptionLabel24
        '
        Me.CaptionLabel24.Location = New System.Drawing.Point(172, 247)
        Me.CaptionLabel24.Name = "Label24"
        Me.CaptionLabel24.Size = New System.Drawing.Size(66, 21)
        Me.CaptionLabel24.Text = "Niveau"
        Me.CaptionLabel24.Visible = False
        '
        'Position25CheckBox
        '
        Me.Position25CheckBox.Location = New System.Drawing.Point(147, 203)
        Me.Position25CheckBox.Name = "chkPos25"
        Me.Position25CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position25CheckBox.TabIndex = 23
        Me.Position25CheckBox.Visible = False
        '
        'CaptionLabel25
        '
        Me.CaptionLabel25.Location = New System.Drawing.Point(172, 227)
        Me.CaptionLabel25.Name = "Label25"
        Me.CaptionLabel25.Size = New System.Drawing.Size(61, 21)
        Me.CaptionLabel25.Text = "Anta&l"
        Me.CaptionLabel25.Visible = False
        '
        'Position26CheckBox
        '
        Me.Position26CheckBox.Location = New System.Drawing.Point(147, 223)
        Me.Position26CheckBox.Name = "chkPos26"
        Me.Position26CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position26CheckBox.TabIndex = 26
        Me.Position26CheckBox.Visible = False
        '
        'CaptionLabel26
        '
        Me.CaptionLabel26.Location = New System.Drawing.Point(172, 207)
        Me.CaptionLabel26.Name = "Label26"
        Me.CaptionLabel26.Size = New System.Drawing.Size(61, 21)
        Me.CaptionLabel26.Text = "Waarde"
        Me.CaptionLabel26.Visible = False
        '
        'Position23CheckBox
        '
        Me.Position23CheckBox.Location = New System.Drawing.Point(147, 163)
        Me.Position23CheckBox.Name = "chkPos23"
        Me.Position23CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position23CheckBox.TabIndex = 17
        Me.Position23CheckBox.Visible = False
        '
        'CaptionLabel27
        '
        Me.CaptionLabel27.Location = New System.Drawing.Point(172, 187)
        Me.CaptionLabel27.Name = "Label27"
        Me.CaptionLabel27.Size = New System.Drawing.Size(61, 21)
        Me.CaptionLabel27.Text = "A&rbeid"
        Me.CaptionLabel27.Visible = False
        '
        'Position24CheckBox
        '
        Me.Position24CheckBox.Location = New System.Drawing.Point(147, 183)
        Me.Position24CheckBox.Name = "chkPos24"
        Me.Position24CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position24CheckBox.TabIndex = 20
        Me.Position24CheckBox.Visible = False
        '
        'CaptionLabel28
        '
        Me.CaptionLabel28.Location = New System.Drawing.Point(172, 167)
        Me.CaptionLabel28.Name = "Label28"
        Me.CaptionLabel28.Size = New System.Drawing.Size(61, 21)
        Me.CaptionLabel28.Text = "Maan&d"
        Me.CaptionLabel28.Visible = False
        '
        'CaptionLabel29
        '
        Me.CaptionLabel29.Location = New System.Drawing.Point(172, 126)
        Me.CaptionLabel29.Name = "Label29"
        Me.CaptionLabel29.Size = New System.Drawing.Size(66, 21)
        Me.CaptionLabel29.Text = "Element"
        Me.CaptionLabel29.Visible = False
        '
        'Position21CheckBox
        '
        Me.Position21CheckBox.Location = New System.Drawing.Point(147, 122)
        Me.Position21CheckBox.Name = "chkPos21"
        Me.Position21CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position21CheckBox.TabIndex = 11
        Me.Position21CheckBox.Visible = False
        '
        'Position22CheckBox
        '
        Me.Position22CheckBox.Location = New System.Drawing.Point(147, 142)
        Me.Position22CheckBox.Name = "chkPos22"
        Me.Position22CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position22CheckBox.TabIndex = 14
        Me.Position22CheckBox.Visible = False
        '
        'CaptionLabel30
        '
        Me.CaptionLabel30.Location = New System.Drawing.Point(172, 146)
        Me.CaptionLabel30.Name = "Label30"
        Me.CaptionLabel30.Size = New System.Drawing.Size(66, 21)
        Me.CaptionLabel30.Text = "Pa&ra's"
        Me.CaptionLabel30.Visible = False
        '
        'Position20CheckBox
        '
        Me.Position20CheckBox.Location = New System.Drawing.Point(147, 102)
        Me.Position20CheckBox.Name = "chkPos20"
        Me.Position20CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position20CheckBox.TabIndex = 8
        Me.Position20CheckBox.Visible = False
        '
        'CaptionLabel22
        '
        Me.CaptionLabel22.Location = New System.Drawing.Point(172, 106)
        Me.CaptionLabel22.Name = "Label22"
        Me.CaptionLabel22.Size = New System.Drawing.Size(66, 21)
        Me.CaptionLabel22.Text = "Ei&gen"
        Me.CaptionLabel22.Visible = False
        '
        'CaptionLabel23
        '
        Me.CaptionLabel23.Location = New System.Drawing.Point(172, 86)
        Me.CaptionLabel23.Name = "Label23"
        Me.CaptionLabel23.Size = New System.Drawing.Size(66, 21)
        Me.CaptionLabel23.Text = "Aard"
        Me.CaptionLabel23.Visible = False
        '
        'Position19CheckBox
        '
        Me.Position19CheckBox.Location = New System.Drawing.Point(147, 82)
        Me.Position19CheckBox.Name = "chkPos19"
        Me.Position19CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position19CheckBox.TabIndex = 5
        Me.Position19CheckBox.Visible = False
        '
        'Position18CheckBox
        '
        Me.Position18CheckBox.Location = New System.Drawing.Point(74, 243)
        Me.Position18CheckBox.Name = "chkPos18"
        Me.Position18CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position18CheckBox.TabIndex = 28
        Me.Position18CheckBox.Visible = False
        '
        'CaptionLabel17
        '
        Me.CaptionLabel17.Location = New System.Drawing.Point(99, 247)
        Me.CaptionLabel17.Name = "Label17"
        Me.CaptionLabel17.Size = New System.Drawing.Size(55, 21)
        Me.CaptionLabel17.Text = "Niveau"
        Me.CaptionLabel17.Visible = False
        '
        'Position16CheckBox
        '
        Me.Position16CheckBox.Location = New System.Drawing.Point(74, 203)
        Me.Position16CheckBox.Name = "chkPos16"
        Me.Position16CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position16CheckBox.TabIndex = 22
        Me.Position16CheckBox.Visible = False
        '
        'CaptionLabel18
        '
        Me.CaptionLabel18.Location = New System.Drawing.Point(99, 227)
        Me.CaptionLabel18.Name = "Label18"
        Me.CaptionLabel18.Size = New System.Drawing.Size(50, 21)
        Me.CaptionLabel18.Text = "Anta&l"
        Me.CaptionLabel18.Visible = False
        '
        'Position17CheckBox
        '
        Me.Position17CheckBox.Location = New System.Drawing.Point(74, 223)
        Me.Position17CheckBox.Name = "chkPos17"
        Me.Position17CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position17CheckBox.TabIndex = 25
        Me.Position17CheckBox.Visible = False
        '
        'CaptionLabel19
        '
        Me.CaptionLabel19.Location = New System.Drawing.Point(99, 207)
        Me.CaptionLabel19.Name = "Label19"
        Me.CaptionLabel19.Size = New System.Drawing.Size(50, 21)
        Me.CaptionLabel19.Text = "Waarde"
        Me.CaptionLabel19.Visible = False
        '
        'Position14CheckBox
        '
        Me.Position14CheckBox.Location = New System.Drawing.Point(74, 163)
        Me.Position14CheckBox.Name = "chkPos14"
        Me.Position14CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position14CheckBox.TabIndex = 16
        Me.Position14CheckBox.Visible = False
        '
        'CaptionLabel20
        '
        Me.CaptionLabel20.Location = New System.Drawing.Point(99, 187)
        Me.CaptionLabel20.Name = "Label20"
        Me.CaptionLabel20.Size = New System.Drawing.Size(50, 21)
        Me.CaptionLabel20.Text = "Arbeid"
        Me.CaptionLabel20.Visible = False
        '
        'Position15CheckBox
        '
        Me.Position15CheckBox.Location = New System.Drawing.Point(74, 183)
        Me.Position15CheckBox.Name = "chkPos15"
        Me.Position15CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position15CheckBox.TabIndex = 19
        Me.Position15CheckBox.Visible = False
        '
        'CaptionLabel21
        '
        Me.CaptionLabel21.Location = New System.Drawing.Point(99, 167)
        Me.CaptionLabel21.Name = "Label21"
        Me.CaptionLabel21.Size = New System.Drawing.Size(50, 21)
        Me.CaptionLabel21.Text = "Maand"
        Me.CaptionLabel21.Visible = False
        '
        'CaptionLabel16
        '
        Me.CaptionLabel16.Location = New System.Drawing.Point(99, 126)
        Me.CaptionLabel16.Name = "Label16"
        Me.CaptionLabel16.Size = New System.Drawing.Size(41, 21)
        Me.CaptionLabel16.Text = "Element"
        '
        'Position12CheckBox
        '
        Me.Position12CheckBox.Location = New System.Drawing.Point(74, 122)
        Me.Position12CheckBox.Name = "chkPos12"
        Me.Position12CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position12CheckBox.TabIndex = 10
        '
        'Position13CheckBox
        '
        Me.Position13CheckBox.Location = New System.Drawing.Point(3, 242)
        Me.Position13CheckBox.Name = "chkPos13"
        Me.Position13CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position13CheckBox.TabIndex = 27
        '
        'CaptionLabel14
        '
        Me.CaptionLabel14.Location = New System.Drawing.Point(99, 106)
        Me.CaptionLabel14.Name = "Label14"
        Me.CaptionLabel14.Size = New System.Drawing.Size(41, 21)
        Me.CaptionLabel14.Text = "Eigen"
        '
        'Position11CheckBox
        '
        Me.Position11CheckBox.Location = New System.Drawing.Point(74, 102)
        Me.Position11CheckBox.Name = "chkPos11"
        Me.Position11CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position11CheckBox.TabIndex = 7
        '
        'CaptionLabel15
        '
        Me.CaptionLabel15.Location = New System.Drawing.Point(28, 246)
        Me.CaptionLabel15.Name = "Label15"
        Me.CaptionLabel15.Size = New System.Drawing.Size(41, 21)
        Me.CaptionLabel15.Text = "Durf"
        '
        'Position9CheckBox
        '
        Me.Position9CheckBox.Location = New System.Drawing.Point(74, 142)
        Me.Position9CheckBox.Name = "chkPos9"
        Me.Position9CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position9CheckBox.TabIndex = 13
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.Location = New System.Drawing.Point(99, 86)
        Me.CaptionLabel1.Name = "Label1"
        Me.CaptionLabel1.Size = New System.Drawing.Size(41, 21)
        Me.CaptionLabel1.Text = "Aard"
        '
        'Position10CheckBox
        '
        Me.Position10CheckBox.Location = New System.Drawing.Point(74, 82)
        Me.Position10CheckBox.Name = "chkPos10"
        Me.Position10CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position10CheckBox.TabIndex = 4
        '
        'CaptionLabel7
        '
        Me.CaptionLabel7.Location = New System.Drawing.Point(99, 146)
        Me.CaptionLabel7.Name = "Label7"
        Me.CaptionLabel7.Size = New System.Drawing.Size(41, 21)
        Me.CaptionLabel7.Text = "Ruimte"
        '
        'Position6CheckBox
        '
        Me.Position6CheckBox.Location = New System.Drawing.Point(3, 202)
        Me.Position6CheckBox.Name = "chkPos6"
        Me.Position6CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position6CheckBox.TabIndex = 21
        '
        'CaptionLabel10
        '
        Me.CaptionLabel10.Location = New System.Drawing.Point(28, 146)
        Me.CaptionLabel10.Name = "Label10"
        Me.CaptionLabel10.Size = New System.Drawing.Size(36, 21)
        Me.CaptionLabel10.Text = "Eig&en"
        '
        'Position8CheckBox
        '
        Me.Position8CheckBox.Location = New System.Drawing.Point(3, 142)
        Me.Position8CheckBox.Name = "chkPos8"
        Me.Position8CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position8CheckBox.TabIndex = 12
        '
        'CaptionLabel11
        '
        Me.CaptionLabel11.Location = New System.Drawing.Point(28, 226)
        Me.CaptionLabel11.Name = "Label11"
        Me.CaptionLabel11.Size = New System.Drawing.Size(36, 21)
        Me.CaptionLabel11.Text = "&Mate"
        '
        'Position7CheckBox
        '
        Me.Position7CheckBox.Location = New System.Drawing.Point(3, 222)
        Me.Position7CheckBox.Name = "chkPos7"
        Me.Position7CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position7CheckBox.TabIndex = 24
        '
        'CaptionLabel12
        '
        Me.CaptionLabel12.Location = New System.Drawing.Point(28, 206)
        Me.CaptionLabel12.Name = "Label12"
        Me.CaptionLabel12.Size = New System.Drawing.Size(36, 21)
        Me.CaptionLabel12.Text = "Wijze"
        '
        'Position4CheckBox
        '
        Me.Position4CheckBox.Location = New System.Drawing.Point(3, 162)
        Me.Position4CheckBox.Name = "chkPos4"
        Me.Position4CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position4CheckBox.TabIndex = 15
        '
        'CaptionLabel8
        '
        Me.CaptionLabel8.Location = New System.Drawing.Point(28, 186)
        Me.CaptionLabel8.Name = "Label8"
        Me.CaptionLabel8.Size = New System.Drawing.Size(36, 21)
        Me.CaptionLabel8.Text = "Fy&si.eink"
        '
        'Position5CheckBox
        '
        Me.Position5CheckBox.Location = New System.Drawing.Point(3, 182)
        Me.Position5CheckBox.Name = "chkPos5"
        Me.Position5CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position5CheckBox.TabIndex = 18
        '
        'CaptionLabel9
        '
        Me.CaptionLabel9.Location = New System.Drawing.Point(28, 166)
        Me.CaptionLabel9.Name = "Label9"
        Me.CaptionLabel9.Size = New System.Drawing.Size(36, 21)
        Me.CaptionLabel9.Text = "Ligging"
        '
        'Position1CheckBox
        '
        Me.Position1CheckBox.Location = New System.Drawing.Point(3, 82)
        Me.Position1CheckBox.Name = "chkPos1"
        Me.Position1CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position1CheckBox.TabIndex = 3
        '
        'CaptionLabel6
        '
        Me.CaptionLabel6.Location = New System.Drawing.Point(28, 126)
        Me.CaptionLabel6.Name = "Label6"
        Me.CaptionLabel6.Size = New System.Drawing.Size(36, 21)
        Me.CaptionLabel6.Text = "Meetwaarde"
        '
        'Position3CheckBox
        '
        Me.Position3CheckBox.Location = New System.Drawing.Point(3, 122)
        Me.Position3CheckBox.Name = "chkPos3"
        Me.Position3CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position3CheckBox.TabIndex = 9
        '
        'CaptionLabel5
        '
        Me.CaptionLabel5.Location = New System.Drawing.Point(28, 106)
        Me.CaptionLabel5.Name = "Label5"
        Me.CaptionLabel5.Size = New System.Drawing.Size(36, 21)
        Me.CaptionLabel5.Text = "Middel"
        '
        'Position2CheckBox
        '
        Me.Position2CheckBox.Location = New System.Drawing.Point(3, 102)
        Me.Position2CheckBox.Name = "chkPos2"
        Me.Position2CheckBox.Size = New System.Drawing.Size(19, 19)
        Me.Position2CheckBox.TabIndex = 6
        '
        'CaptionLabel4
        '
        Me.CaptionLabel4.Location = New System.Drawing.Point(28, 86)
        Me.CaptionLabel4.Name = "Label4"
        Me.CaptionLabel4.Size = New System.Drawing.Size(36, 21)
        Me.CaptionLabel4.Text = "Ze&tel"
        '
        'NameComboBox
        '
        Me.NameComboBox.Location = New System.Drawing.Point(93, 20)
        Me.NameComboBox.Name = "cboNaam"
        Me.NameComboBox.Size = New System.Drawing.Size(128, 22)
        Me.NameComboBox.TabIndex = 1
        '
        'CompanyTextBox
        '
        Me.CompanyTextBox.Location = New System.Drawing.Point(93, 41)
        Me.CompanyTextBox.MaxLength = 100
        Me.CompanyTextBox.Name = "txtBedrijf"
        Me.CompanyTextBox.Size = New System.Drawing.Size(128, 21)
        Me.CompanyTextBox.TabIndex = 2
        '
        'CaptionLabel3
        '
        Me.CaptionLabel3.Location = New System.Drawing.Point(4, 42)
        Me.CaptionLabel3.Name = "Label3"
        Me.CaptionLabel3.Size = New System.Drawing.Size(83, 21)
        Me.CaptionLabel3.Text = "Bedrijf"
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.Location = New System.Drawing.Point(4, 21)
        Me.CaptionLabel2.Name = "Label2"
        Me.CaptionLabel2.Size = New System.Drawing.Size(83, 21)
        Me.CaptionLabel2.Text = "Naam"
        '
        'EditMonsterDataLabel
        '
        Me.EditMonsterDataLabel.Location = New System.Drawing.Point(4, 3)
        Me.EditMonsterDataLabel.Name = "lblBewerkMonsternemergegevens"
        Me.EditMonsterDataLabel.Size = New System.Drawing.Size(208, 21)
        Me.EditMonsterDataLabel.Text = "Bewerk Monsternemergegevens"
        '
        'CaptionLabel13
        '
        Me.CaptionLabel13.Location = New System.Drawing.Point(4, 64)
        Me.CaptionLabel13.Name = "Label13"
        Me.CaptionLabel13.Size = New System.Drawing.Size(217, 21)
        Me.CaptionLabel13.Text = "Te analyseren parameters"
        '
        'SmartFieldForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frm02"
        Me.Text = "Selecteren van Monsternemers"
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundPanel As System.Windows.Forms.Panel
    Friend WithEvents CompanyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CaptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents EditMonsterDataLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel13 As System.Windows.Forms.Label
    Friend WithEvents NameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MainMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SecondaryMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SoftInputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents AddMonsterDataMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SelectMonsterDataMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteMonsterMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents Position27CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel24 As System.Windows.Forms.Label
    Friend WithEvents Position25CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel25 As System.Windows.Forms.Label
    Friend WithEvents Position26CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel26 As System.Windows.Forms.Label
    Friend WithEvents Position23CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel27 As System.Windows.Forms.Label
    Friend WithEvents Position24CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel28 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel29 As System.Windows.Forms.Label
    Friend WithEvents Position21CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Position22CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel30 As System.Windows.Forms.Label
    Friend WithEvents Position20CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel22 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel23 As System.Windows.Forms.Label
    Friend WithEvents Position19CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Position18CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel17 As System.Windows.Forms.Label
    Friend WithEvents Position16CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel18 As System.Windows.Forms.Label
    Friend WithEvents Position17CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel19 As System.Windows.Forms.Label
    Friend WithEvents Position14CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel20 As System.Windows.Forms.Label
    Friend WithEvents Position15CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel21 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel16 As System.Windows.Forms.Label
    Friend WithEvents Position12CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Position13CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel14 As System.Windows.Forms.Label
    Friend WithEvents Position11CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel15 As System.Windows.Forms.Label
    Friend WithEvents Position9CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents Position10CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel7 As System.Windows.Forms.Label
    Friend WithEvents Position6CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel10 As System.Windows.Forms.Label
    Friend WithEvents Position8CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel11 As System.Windows.Forms.Label
    Friend WithEvents Position7CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel12 As System.Windows.Forms.Label
    Friend WithEvents Position4CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel8 As System.Windows.Forms.Label
    Friend WithEvents Position5CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel9 As System.Windows.Forms.Label
    Friend WithEvents Position1CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel6 As System.Windows.Forms.Label
    Friend WithEvents Position3CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel5 As System.Windows.Forms.Label
    Friend WithEvents Position2CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel4 As System.Windows.Forms.Label
End Class
End Namespace
