Namespace EvraNo
Partial Class SmartFieldForm3
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._mainMenu = New System.Windows.Forms.MainMenu
        Me.SecondaryMenuItem = New System.Windows.Forms.MenuItem
        Me.PrimaryMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem01 = New System.Windows.Forms.MenuItem
        Me.MenuItem02 = New System.Windows.Forms.MenuItem
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.OliepanGCheck = New System.Windows.Forms.CheckBox
        Me.PidUnitTextBox = New System.Windows.Forms.TextBox
        Me.PidUnitComboBox = New System.Windows.Forms.ComboBox
        Me.PidTextBox = New System.Windows.Forms.TextBox
        Me.PidComboBox = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.GeurUCheck = New System.Windows.Forms.CheckBox
        Me.GeurMCheck = New System.Windows.Forms.CheckBox
        Me.GeurTextBox = New System.Windows.Forms.TextBox
        Me.GeurSCheck = New System.Windows.Forms.CheckBox
        Me.GeurZCheck = New System.Windows.Forms.CheckBox
        Me.SecondaryIntensityButton = New System.Windows.Forms.Button
        Me.PrimaryIntensityButton = New System.Windows.Forms.Button
        Me.FirstCheckBox = New System.Windows.Forms.CheckBox
        Me.SecondCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirdCheckBox = New System.Windows.Forms.CheckBox
        Me.FourthCheckBox = New System.Windows.Forms.CheckBox
        Me.FifthCheckBox = New System.Windows.Forms.CheckBox
        Me.SixthCheckBox = New System.Windows.Forms.CheckBox
        Me.SeventhCheckBox = New System.Windows.Forms.CheckBox
        Me.EighthCheckBox = New System.Windows.Forms.CheckBox
        Me.NinthCheckBox = New System.Windows.Forms.CheckBox
        Me.TenthCheckBox = New System.Windows.Forms.CheckBox
        Me.EleventhCheckBox = New System.Windows.Forms.CheckBox
        Me.TwelfthCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirteenthCheckBox = New System.Windows.Forms.CheckBox
        Me.FourteenthCheckBox = New System.Windows.Forms.CheckBox
        Me.FifteenthCheckBox = New System.Windows.Forms.CheckBox
        Me.SixteenthCheckBox = New System.Windows.Forms.CheckBox
        Me.SeventeenthCheckBox = New System.Windows.Forms.CheckBox
        Me.EighteenthCheckBox = New System.Windows.Forms.CheckBox
        Me.NineteenthCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentiethCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentyFirstCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentySecondCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentyThirdCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentyFourthCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentyFifthCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentySixthCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentySeventhCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentyEighthCheckBox = New System.Windows.Forms.CheckBox
        Me.TwentyNinthCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirtiethCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirtyFirstCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirtySecondCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirtyThirdCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirtyFourthCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirtyFifthCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirtySixthCheckBox = New System.Windows.Forms.CheckBox
        Me.CheckBox01 = New System.Windows.Forms.CheckBox
        Me.CheckBox02 = New System.Windows.Forms.CheckBox
        Me.CheckBox03 = New System.Windows.Forms.CheckBox
        Me.CheckBox04 = New System.Windows.Forms.CheckBox
        Me.CheckBox05 = New System.Windows.Forms.CheckBox
        Me.CheckBox06 = New System.Windows.Forms.CheckBox
        Me.CheckBox07 = New System.Windows.Forms.CheckBox
        Me.CheckBox08 = New System.Windows.Forms.CheckBox
        Me.CheckBox09 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.Label03 = New System.Windows.Forms.Label
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.Label04 = New System.Windows.Forms.Label
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.Label05 = New System.Windows.Forms.Label
        Me.Label06 = New System.Windows.Forms.Label
        Me.Label07 = New System.Windows.Forms.Label
        Me.Label08 = New System.Windows.Forms.Label
        Me.Label09 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.ThirdLabel = New System.Windows.Forms.Label
        Me.FourthLabel = New System.Windows.Forms.Label
        Me.FifthLabel = New System.Windows.Forms.Label
        Me.SixthLabel = New System.Windows.Forms.Label
        Me.SeventhLabel = New System.Windows.Forms.Label
        Me.EighthLabel = New System.Windows.Forms.Label
        Me.Label01 = New System.Windows.Forms.Label
        Me.Label02 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.SecondLabel = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.SecondaryMenuItem)
        Me._mainMenu.MenuItems.Add(Me.PrimaryMenuItem)
        '
        'SecondaryMenuItem
        '
        Me.SecondaryMenuItem.Text = "Exit"
        '
        'PrimaryMenuItem
        '
        Me.PrimaryMenuItem.MenuItems.Add(Me.MenuItem01)
        Me.PrimaryMenuItem.Text = "OP_Use"
        '
        'MenuItem01
        '
        Me.MenuItem01.MenuItems.Add(Me.MenuItem02)
        Me.MenuItem01.Text = "Save"
        '
        'MenuItem02
        '
        Me.MenuItem02.Text = "Save"
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.OliepanGCheck)
        Me.ContentPanel.Controls.Add(Me.PidUnitTextBox)
        Me.ContentPanel.Controls.Add(Me.PidUnitComboBox)
        Me.ContentPanel.Controls.Add(Me.PidTextBox)
        Me.ContentPanel.Controls.Add(Me.PidComboBox)
        Me.ContentPanel.Controls.Add(Me.Label21)
        Me.ContentPanel.Controls.Add(Me.GeurUCheck)
        Me.ContentPanel.Controls.Add(Me.GeurMCheck)
        Me.ContentPanel.Controls.Add(Me.GeurTextBox)
        Me.ContentPanel.Controls.Add(Me.GeurSCheck)
        Me.ContentPanel.Controls.Add(Me.GeurZCheck)
        Me.ContentPanel.Controls.Add(Me.SecondaryIntensityButton)
        Me.ContentPanel.Controls.Add(Me.PrimaryIntensityButton)
        Me.ContentPanel.Controls.Add(Me.FirstCheckBox)
        Me.ContentPanel.Controls.Add(Me.SecondCheckBox)
        Me.ContentPanel.Controls.Add(Me.ThirdCheckBox)
        Me.ContentPanel.Controls.Add(Me.FourthCheckBox)
        Me.ContentPanel.Controls.Add(Me.FifthCheckBox)
        Me.ContentPanel.Controls.Add(Me.SixthCheckBox)
        Me.ContentPanel.Controls.Add(Me.SeventhCheckBox)
        Me.ContentPanel.Controls.Add(Me.EighthCheckBox)
        Me.ContentPanel.Controls.Add(Me.NinthCheckBox)
        Me.ContentPanel.Controls.Add(Me.TenthCheckBox)
        Me.ContentPanel.Controls.Add(Me.EleventhCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwelfthCheckBox)
        Me.ContentPanel.Controls.Add(Me.ThirteenthCheckBox)
        Me.ContentPanel.Controls.Add(Me.FourteenthCheckBox)
        Me.ContentPanel.Controls.Add(Me.FifteenthCheckBox)
        Me.ContentPanel.Controls.Add(Me.SixteenthCheckBox)
        Me.ContentPanel.Controls.Add(Me.SeventeenthCheckBox)
        Me.ContentPanel.Controls.Add(Me.EighteenthCheckBox)
        Me.ContentPanel.Controls.Add(Me.NineteenthCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwentiethCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwentyFirstCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwentySecondCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwentyThirdCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwentyFourthCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwentyFifthCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwentySixthCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwentySeventhCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwentyEighthCheckBox)
        Me.ContentPanel.Controls.Add(Me.TwentyNinthCheckBox)
        Me.ContentPanel.Controls.Add(Me.ThirtiethCheckBox)
        Me.ContentPanel.Controls.Add(Me.ThirtyFirstCheckBox)
        Me.ContentPanel.Controls.Add(Me.ThirtySecondCheckBox)
        Me.ContentPanel.Controls.Add(Me.ThirtyThirdCheckBox)
        Me.ContentPanel.Controls.Add(Me.ThirtyFourthCheckBox)
        Me.ContentPanel.Controls.Add(Me.ThirtyFifthCheckBox)
        Me.ContentPanel.Controls.Add(Me.ThirtySixthCheckBox)
        Me.ContentPanel.Controls.Add(Me.CheckBox01)
        Me.ContentPanel.Controls.Add(Me.CheckBox02)
        Me.ContentPanel.Controls.Add(Me.CheckBox03)
        Me.ContentPanel.Controls.Add(Me.CheckBox04)
        Me.ContentPanel.Controls.Add(Me.CheckBox05)
        Me.ContentPanel.Controls.Add(Me.CheckBox06)
        Me.ContentPanel.Controls.Add(Me.CheckBox07)
        Me.ContentPanel.Controls.Add(Me.CheckBox08)
        Me.ContentPanel.Controls.Add(Me.CheckBox09)
        Me.ContentPanel.Controls.Add(Me.CheckBox10)
        Me.ContentPanel.Controls.Add(Me.CheckBox11)
        Me.ContentPanel.Controls.Add(Me.Label03)
        Me.ContentPanel.Controls.Add(Me.CheckBox12)
        Me.ContentPanel.Controls.Add(Me.Label04)
        Me.ContentPanel.Controls.Add(Me.CheckBox13)
        Me.ContentPanel.Controls.Add(Me.CheckBox14)
        Me.ContentPanel.Controls.Add(Me.Label05)
        Me.ContentPanel.Controls.Add(Me.Label06)
        Me.ContentPanel.Controls.Add(Me.Label07)
        Me.ContentPanel.Controls.Add(Me.Label08)
        Me.ContentPanel.Controls.Add(Me.Label09)
        Me.ContentPanel.Controls.Add(Me.Label10)
        Me.ContentPanel.Controls.Add(Me.Label11)
        Me.ContentPanel.Controls.Add(Me.Label12)
        Me.ContentPanel.Controls.Add(Me.Label13)
        Me.ContentPanel.Controls.Add(Me.Label14)
        Me.ContentPanel.Controls.Add(Me.Label15)
        Me.ContentPanel.Controls.Add(Me.Label16)
        Me.ContentPanel.Controls.Add(Me.Label17)
        Me.ContentPanel.Controls.Add(Me.Label18)
        Me.ContentPanel.Controls.Add(Me.TitleLabel)
        Me.ContentPanel.Controls.Add(Me.ThirdLabel)
        Me.ContentPanel.Controls.Add(Me.FourthLabel)
        Me.ContentPanel.Controls.Add(Me.FifthLabel)
        Me.ContentPanel.Controls.Add(Me.SixthLabel)
        Me.ContentPanel.Controls.Add(Me.SeventhLabel)
        Me.ContentPanel.Controls.Add(Me.EighthLabel)
        Me.ContentPanel.Controls.Add(Me.Label01)
        Me.ContentPanel.Controls.Add(Me.Label02)
        Me.ContentPanel.Controls.Add(Me.Label19)
        Me.ContentPanel.Controls.Add(Me.Label20)
        Me.ContentPanel.Controls.Add(Me.Label24)
        Me.ContentPanel.Controls.Add(Me.SecondLabel)
        Me.ContentPanel.Controls.Add(Me.Label23)
        Me.ContentPanel.Controls.Add(Me.Label22)
        Me.ContentPanel.Controls.Add(Me.Label25)
        Me.ContentPanel.Controls.Add(Me.Label26)
        Me.ContentPanel.Controls.Add(Me.Label27)
        Me.ContentPanel.Controls.Add(Me.Label28)
        Me.ContentPanel.Controls.Add(Me.Label29)
        Me.ContentPanel.Controls.Add(Me.Label30)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(240, 268)
        '
        'OliepanGCheck
        '
        Me.OliepanGCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.OliepanGCheck.Location = New System.Drawing.Point(117, 226)
        Me.OliepanGCheck.Name = "OliepanGCheck"
        Me.OliepanGCheck.Size = New System.Drawing.Size(19, 19)
        Me.OliepanGCheck.TabIndex = 52
        '
        'PidUnitTextBox
        '
        Me.PidUnitTextBox.Location = New System.Drawing.Point(150, 246)
        Me.PidUnitTextBox.MaxLength = 100
        Me.PidUnitTextBox.Multiline = True
        Me.PidUnitTextBox.Name = "PidUnitTextBox"
        Me.PidUnitTextBox.Size = New System.Drawing.Size(63, 20)
        Me.PidUnitTextBox.TabIndex = 60
        Me.PidUnitTextBox.Text = "[[opinputer]]"
        '
        'PidUnitComboBox
        '
        Me.PidUnitComboBox.Location = New System.Drawing.Point(150, 246)
        Me.PidUnitComboBox.Name = "PidUnitComboBox"
        Me.PidUnitComboBox.Size = New System.Drawing.Size(77, 22)
        Me.PidUnitComboBox.TabIndex = 59
        '
        'PidTextBox
        '
        Me.PidTextBox.Location = New System.Drawing.Point(70, 246)
        Me.PidTextBox.MaxLength = 100
        Me.PidTextBox.Multiline = True
        Me.PidTextBox.Name = "PidTextBox"
        Me.PidTextBox.Size = New System.Drawing.Size(63, 20)
        Me.PidTextBox.TabIndex = 58
        '
        'PidComboBox
        '
        Me.PidComboBox.Location = New System.Drawing.Point(70, 246)
        Me.PidComboBox.Name = "PidComboBox"
        Me.PidComboBox.Size = New System.Drawing.Size(77, 22)
        Me.PidComboBox.TabIndex = 57
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(39, 247)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 21)
        Me.Label21.Text = "Ticket"
        '
        'GeurUCheck
        '
        Me.GeurUCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GeurUCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.GeurUCheck.Location = New System.Drawing.Point(216, 203)
        Me.GeurUCheck.Name = "GeurUCheck"
        Me.GeurUCheck.Size = New System.Drawing.Size(19, 19)
        Me.GeurUCheck.TabIndex = 51
        '
        'GeurMCheck
        '
        Me.GeurMCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GeurMCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.GeurMCheck.Location = New System.Drawing.Point(172, 203)
        Me.GeurMCheck.Name = "GeurMCheck"
        Me.GeurMCheck.Size = New System.Drawing.Size(19, 19)
        Me.GeurMCheck.TabIndex = 49
        '
        'GeurTextBox
        '
        Me.GeurTextBox.Location = New System.Drawing.Point(81, 202)
        Me.GeurTextBox.MaxLength = 100
        Me.GeurTextBox.Name = "GeurTextBox"
        Me.GeurTextBox.Size = New System.Drawing.Size(68, 21)
        Me.GeurTextBox.TabIndex = 47
        Me.GeurTextBox.Text = "[[opinputer]]"
        '
        'GeurSCheck
        '
        Me.GeurSCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.GeurSCheck.Location = New System.Drawing.Point(194, 203)
        Me.GeurSCheck.Name = "GeurSCheck"
        Me.GeurSCheck.Size = New System.Drawing.Size(19, 19)
        Me.GeurSCheck.TabIndex = 50
        '
        'GeurZCheck
        '
        Me.GeurZCheck.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.GeurZCheck.Location = New System.Drawing.Point(150, 203)
        Me.GeurZCheck.Name = "GeurZCheck"
        Me.GeurZCheck.Size = New System.Drawing.Size(19, 19)
        Me.GeurZCheck.TabIndex = 48
        '
        'SecondaryIntensityButton
        '
        Me.SecondaryIntensityButton.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SecondaryIntensityButton.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SecondaryIntensityButton.Location = New System.Drawing.Point(4, 240)
        Me.SecondaryIntensityButton.Name = "SecondaryIntensityButton"
        Me.SecondaryIntensityButton.Size = New System.Drawing.Size(22, 15)
        Me.SecondaryIntensityButton.TabIndex = 140
        Me.SecondaryIntensityButton.Text = "Key"
        Me.SecondaryIntensityButton.Visible = False
        '
        'PrimaryIntensityButton
        '
        Me.PrimaryIntensityButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PrimaryIntensityButton.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.PrimaryIntensityButton.Location = New System.Drawing.Point(4, 224)
        Me.PrimaryIntensityButton.Name = "PrimaryIntensityButton"
        Me.PrimaryIntensityButton.Size = New System.Drawing.Size(37, 15)
        Me.PrimaryIntensityButton.TabIndex = 139
        Me.PrimaryIntensityButton.Text = "Key"
        Me.PrimaryIntensityButton.Visible = False
        '
        'FirstCheckBox
        '
        Me.FirstCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FirstCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FirstCheckBox.Location = New System.Drawing.Point(216, 226)
        Me.FirstCheckBox.Name = "FirstCheckBox"
        Me.FirstCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.FirstCheckBox.TabIndex = 56
        '
        'SecondCheckBox
        '
        Me.SecondCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SecondCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SecondCheckBox.Location = New System.Drawing.Point(172, 226)
        Me.SecondCheckBox.Name = "SecondCheckBox"
        Me.SecondCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.SecondCheckBox.TabIndex = 54
        '
        'ThirdCheckBox
        '
        Me.ThirdCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirdCheckBox.Location = New System.Drawing.Point(194, 226)
        Me.ThirdCheckBox.Name = "ThirdCheckBox"
        Me.ThirdCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ThirdCheckBox.TabIndex = 55
        '
        'FourthCheckBox
        '
        Me.FourthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FourthCheckBox.Location = New System.Drawing.Point(150, 226)
        Me.FourthCheckBox.Name = "FourthCheckBox"
        Me.FourthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.FourthCheckBox.TabIndex = 53
        '
        'FifthCheckBox
        '
        Me.FifthCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FifthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FifthCheckBox.Location = New System.Drawing.Point(216, 184)
        Me.FifthCheckBox.Name = "FifthCheckBox"
        Me.FifthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.FifthCheckBox.TabIndex = 45
        '
        'SixthCheckBox
        '
        Me.SixthCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SixthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SixthCheckBox.Location = New System.Drawing.Point(172, 184)
        Me.SixthCheckBox.Name = "SixthCheckBox"
        Me.SixthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.SixthCheckBox.TabIndex = 43
        '
        'SeventhCheckBox
        '
        Me.SeventhCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SeventhCheckBox.Location = New System.Drawing.Point(194, 184)
        Me.SeventhCheckBox.Name = "SeventhCheckBox"
        Me.SeventhCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.SeventhCheckBox.TabIndex = 44
        '
        'EighthCheckBox
        '
        Me.EighthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.EighthCheckBox.Location = New System.Drawing.Point(150, 184)
        Me.EighthCheckBox.Name = "EighthCheckBox"
        Me.EighthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.EighthCheckBox.TabIndex = 42
        '
        'NinthCheckBox
        '
        Me.NinthCheckBox.BackColor = System.Drawing.Color.White
        Me.NinthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.NinthCheckBox.Location = New System.Drawing.Point(47, 203)
        Me.NinthCheckBox.Name = "NinthCheckBox"
        Me.NinthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.NinthCheckBox.TabIndex = 46
        '
        'TenthCheckBox
        '
        Me.TenthCheckBox.BackColor = System.Drawing.Color.White
        Me.TenthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TenthCheckBox.Location = New System.Drawing.Point(47, 184)
        Me.TenthCheckBox.Name = "TenthCheckBox"
        Me.TenthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TenthCheckBox.TabIndex = 41
        '
        'EleventhCheckBox
        '
        Me.EleventhCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EleventhCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.EleventhCheckBox.Location = New System.Drawing.Point(216, 165)
        Me.EleventhCheckBox.Name = "EleventhCheckBox"
        Me.EleventhCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.EleventhCheckBox.TabIndex = 40
        '
        'TwelfthCheckBox
        '
        Me.TwelfthCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TwelfthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwelfthCheckBox.Location = New System.Drawing.Point(172, 165)
        Me.TwelfthCheckBox.Name = "TwelfthCheckBox"
        Me.TwelfthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwelfthCheckBox.TabIndex = 38
        '
        'ThirteenthCheckBox
        '
        Me.ThirteenthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirteenthCheckBox.Location = New System.Drawing.Point(194, 165)
        Me.ThirteenthCheckBox.Name = "ThirteenthCheckBox"
        Me.ThirteenthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ThirteenthCheckBox.TabIndex = 39
        '
        'FourteenthCheckBox
        '
        Me.FourteenthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FourteenthCheckBox.Location = New System.Drawing.Point(150, 165)
        Me.FourteenthCheckBox.Name = "FourteenthCheckBox"
        Me.FourteenthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.FourteenthCheckBox.TabIndex = 37
        '
        'FifteenthCheckBox
        '
        Me.FifteenthCheckBox.BackColor = System.Drawing.Color.White
        Me.FifteenthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FifteenthCheckBox.Location = New System.Drawing.Point(47, 165)
        Me.FifteenthCheckBox.Name = "FifteenthCheckBox"
        Me.FifteenthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.FifteenthCheckBox.TabIndex = 36
        '
        'SixteenthCheckBox
        '
        Me.SixteenthCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SixteenthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SixteenthCheckBox.Location = New System.Drawing.Point(216, 146)
        Me.SixteenthCheckBox.Name = "SixteenthCheckBox"
        Me.SixteenthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.SixteenthCheckBox.TabIndex = 35
        '
        'SeventeenthCheckBox
        '
        Me.SeventeenthCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SeventeenthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SeventeenthCheckBox.Location = New System.Drawing.Point(172, 146)
        Me.SeventeenthCheckBox.Name = "SeventeenthCheckBox"
        Me.SeventeenthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.SeventeenthCheckBox.TabIndex = 33
        '
        'EighteenthCheckBox
        '
        Me.EighteenthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.EighteenthCheckBox.Location = New System.Drawing.Point(194, 146)
        Me.EighteenthCheckBox.Name = "EighteenthCheckBox"
        Me.EighteenthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.EighteenthCheckBox.TabIndex = 34
        '
        'NineteenthCheckBox
        '
        Me.NineteenthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.NineteenthCheckBox.Location = New System.Drawing.Point(150, 146)
        Me.NineteenthCheckBox.Name = "NineteenthCheckBox"
        Me.NineteenthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.NineteenthCheckBox.TabIndex = 32
        '
        'TwentiethCheckBox
        '
        Me.TwentiethCheckBox.BackColor = System.Drawing.Color.White
        Me.TwentiethCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentiethCheckBox.Location = New System.Drawing.Point(47, 146)
        Me.TwentiethCheckBox.Name = "TwentiethCheckBox"
        Me.TwentiethCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwentiethCheckBox.TabIndex = 31
        '
        'TwentyFirstCheckBox
        '
        Me.TwentyFirstCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TwentyFirstCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentyFirstCheckBox.Location = New System.Drawing.Point(216, 127)
        Me.TwentyFirstCheckBox.Name = "TwentyFirstCheckBox"
        Me.TwentyFirstCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwentyFirstCheckBox.TabIndex = 30
        '
        'TwentySecondCheckBox
        '
        Me.TwentySecondCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TwentySecondCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentySecondCheckBox.Location = New System.Drawing.Point(172, 127)
        Me.TwentySecondCheckBox.Name = "TwentySecondCheckBox"
        Me.TwentySecondCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwentySecondCheckBox.TabIndex = 28
        '
        'TwentyThirdCheckBox
        '
        Me.TwentyThirdCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentyThirdCheckBox.Location = New System.Drawing.Point(194, 127)
        Me.TwentyThirdCheckBox.Name = "TwentyThirdCheckBox"
        Me.TwentyThirdCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwentyThirdCheckBox.TabIndex = 29
        '
        'TwentyFourthCheckBox
        '
        Me.TwentyFourthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentyFourthCheckBox.Location = New System.Drawing.Point(150, 127)
        Me.TwentyFourthCheckBox.Name = "TwentyFourthCheckBox"
        Me.TwentyFourthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwentyFourthCheckBox.TabIndex = 27
        '
        'TwentyFifthCheckBox
        '
        Me.TwentyFifthCheckBox.BackColor = System.Drawing.Color.White
        Me.TwentyFifthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentyFifthCheckBox.Location = New System.Drawing.Point(47, 127)
        Me.TwentyFifthCheckBox.Name = "TwentyFifthCheckBox"
        Me.TwentyFifthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwentyFifthCheckBox.TabIndex = 26
        '
        'TwentySixthCheckBox
        '
        Me.TwentySixthCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TwentySixthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentySixthCheckBox.Location = New System.Drawing.Point(216, 108)
        Me.TwentySixthCheckBox.Name = "TwentySixthCheckBox"
        Me.TwentySixthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwentySixthCheckBox.TabIndex = 25
        '
        'TwentySeventhCheckBox
        '
        Me.TwentySeventhCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TwentySeventhCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentySeventhCheckBox.Location = New System.Drawing.Point(172, 108)
        Me.TwentySeventhCheckBox.Name = "TwentySeventhCheckBox"
        Me.TwentySeventhCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwentySeventhCheckBox.TabIndex = 23
        '
        'TwentyEighthCheckBox
        '
        Me.TwentyEighthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentyEighthCheckBox.Location = New System.Drawing.Point(194, 108)
        Me.TwentyEighthCheckBox.Name = "TwentyEighthCheckBox"
        Me.TwentyEighthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwentyEighthCheckBox.TabIndex = 24
        '
        'TwentyNinthCheckBox
        '
        Me.TwentyNinthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TwentyNinthCheckBox.Location = New System.Drawing.Point(150, 108)
        Me.TwentyNinthCheckBox.Name = "TwentyNinthCheckBox"
        Me.TwentyNinthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.TwentyNinthCheckBox.TabIndex = 22
        '
        'ThirtiethCheckBox
        '
        Me.ThirtiethCheckBox.BackColor = System.Drawing.Color.White
        Me.ThirtiethCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirtiethCheckBox.Location = New System.Drawing.Point(47, 108)
        Me.ThirtiethCheckBox.Name = "ThirtiethCheckBox"
        Me.ThirtiethCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ThirtiethCheckBox.TabIndex = 21
        '
        'ThirtyFirstCheckBox
        '
        Me.ThirtyFirstCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ThirtyFirstCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirtyFirstCheckBox.Location = New System.Drawing.Point(216, 89)
        Me.ThirtyFirstCheckBox.Name = "ThirtyFirstCheckBox"
        Me.ThirtyFirstCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ThirtyFirstCheckBox.TabIndex = 20
        '
        'ThirtySecondCheckBox
        '
        Me.ThirtySecondCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ThirtySecondCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirtySecondCheckBox.Location = New System.Drawing.Point(172, 89)
        Me.ThirtySecondCheckBox.Name = "ThirtySecondCheckBox"
        Me.ThirtySecondCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ThirtySecondCheckBox.TabIndex = 18
        '
        'ThirtyThirdCheckBox
        '
        Me.ThirtyThirdCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirtyThirdCheckBox.Location = New System.Drawing.Point(194, 89)
        Me.ThirtyThirdCheckBox.Name = "ThirtyThirdCheckBox"
        Me.ThirtyThirdCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ThirtyThirdCheckBox.TabIndex = 19
        '
        'ThirtyFourthCheckBox
        '
        Me.ThirtyFourthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirtyFourthCheckBox.Location = New System.Drawing.Point(150, 89)
        Me.ThirtyFourthCheckBox.Name = "ThirtyFourthCheckBox"
        Me.ThirtyFourthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ThirtyFourthCheckBox.TabIndex = 17
        '
        'ThirtyFifthCheckBox
        '
        Me.ThirtyFifthCheckBox.BackColor = System.Drawing.Color.White
        Me.ThirtyFifthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirtyFifthCheckBox.Location = New System.Drawing.Point(47, 89)
        Me.ThirtyFifthCheckBox.Name = "ThirtyFifthCheckBox"
        Me.ThirtyFifthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ThirtyFifthCheckBox.TabIndex = 16
        '
        'ThirtySixthCheckBox
        '
        Me.ThirtySixthCheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ThirtySixthCheckBox.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirtySixthCheckBox.Location = New System.Drawing.Point(216, 70)
        Me.ThirtySixthCheckBox.Name = "ThirtySixthCheckBox"
        Me.ThirtySixthCheckBox.Size = New System.Drawing.Size(19, 19)
        Me.ThirtySixthCheckBox.TabIndex = 15
        '
        'CheckBox01
        '
        Me.CheckBox01.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox01.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox01.Location = New System.Drawing.Point(172, 70)
        Me.CheckBox01.Name = "CheckBox01"
        Me.CheckBox01.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox01.TabIndex = 13
        '
        'CheckBox02
        '
        Me.CheckBox02.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox02.Location = New System.Drawing.Point(194, 70)
        Me.CheckBox02.Name = "CheckBox02"
        Me.CheckBox02.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox02.TabIndex = 14
        '
        'CheckBox03
        '
        Me.CheckBox03.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox03.Location = New System.Drawing.Point(150, 70)
        Me.CheckBox03.Name = "CheckBox03"
        Me.CheckBox03.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox03.TabIndex = 12
        '
        'CheckBox04
        '
        Me.CheckBox04.BackColor = System.Drawing.Color.White
        Me.CheckBox04.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox04.Location = New System.Drawing.Point(47, 70)
        Me.CheckBox04.Name = "CheckBox04"
        Me.CheckBox04.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox04.TabIndex = 11
        '
        'CheckBox05
        '
        Me.CheckBox05.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox05.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox05.Location = New System.Drawing.Point(216, 51)
        Me.CheckBox05.Name = "CheckBox05"
        Me.CheckBox05.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox05.TabIndex = 10
        '
        'CheckBox06
        '
        Me.CheckBox06.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox06.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox06.Location = New System.Drawing.Point(172, 51)
        Me.CheckBox06.Name = "CheckBox06"
        Me.CheckBox06.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox06.TabIndex = 8
        '
        'CheckBox07
        '
        Me.CheckBox07.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox07.Location = New System.Drawing.Point(194, 51)
        Me.CheckBox07.Name = "CheckBox07"
        Me.CheckBox07.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox07.TabIndex = 9
        '
        'CheckBox08
        '
        Me.CheckBox08.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox08.Location = New System.Drawing.Point(150, 51)
        Me.CheckBox08.Name = "CheckBox08"
        Me.CheckBox08.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox08.TabIndex = 7
        '
        'CheckBox09
        '
        Me.CheckBox09.BackColor = System.Drawing.Color.White
        Me.CheckBox09.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox09.Location = New System.Drawing.Point(47, 51)
        Me.CheckBox09.Name = "CheckBox09"
        Me.CheckBox09.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox09.TabIndex = 6
        '
        'CheckBox10
        '
        Me.CheckBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox10.Location = New System.Drawing.Point(216, 32)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox10.TabIndex = 5
        '
        'CheckBox11
        '
        Me.CheckBox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CheckBox11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox11.Location = New System.Drawing.Point(172, 32)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox11.TabIndex = 3
        '
        'Label03
        '
        Me.Label03.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label03.Location = New System.Drawing.Point(172, 18)
        Me.Label03.Name = "Label03"
        Me.Label03.Size = New System.Drawing.Size(19, 21)
        Me.Label03.Text = "DTAC"
        Me.Label03.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBox12
        '
        Me.CheckBox12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox12.Location = New System.Drawing.Point(194, 32)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox12.TabIndex = 4
        '
        'Label04
        '
        Me.Label04.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label04.Location = New System.Drawing.Point(216, 18)
        Me.Label04.Name = "Label04"
        Me.Label04.Size = New System.Drawing.Size(19, 21)
        Me.Label04.Text = "WC"
        Me.Label04.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBox13
        '
        Me.CheckBox13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox13.Location = New System.Drawing.Point(150, 32)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox13.TabIndex = 2
        '
        'CheckBox14
        '
        Me.CheckBox14.BackColor = System.Drawing.Color.White
        Me.CheckBox14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox14.Location = New System.Drawing.Point(47, 32)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(19, 19)
        Me.CheckBox14.TabIndex = 1
        '
        'Label05
        '
        Me.Label05.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label05.Location = New System.Drawing.Point(169, 18)
        Me.Label05.Name = "Label05"
        Me.Label05.Size = New System.Drawing.Size(21, 205)
        '
        'Label06
        '
        Me.Label06.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label06.Location = New System.Drawing.Point(213, 18)
        Me.Label06.Name = "Label06"
        Me.Label06.Size = New System.Drawing.Size(21, 205)
        '
        'Label07
        '
        Me.Label07.Location = New System.Drawing.Point(148, 18)
        Me.Label07.Name = "Label07"
        Me.Label07.Size = New System.Drawing.Size(21, 21)
        Me.Label07.Text = "NTF"
        Me.Label07.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label08
        '
        Me.Label08.Location = New System.Drawing.Point(196, 18)
        Me.Label08.Name = "Label08"
        Me.Label08.Size = New System.Drawing.Size(21, 21)
        Me.Label08.Text = "Q"
        Me.Label08.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label09
        '
        Me.Label09.Location = New System.Drawing.Point(4, 205)
        Me.Label09.Name = "Label09"
        Me.Label09.Size = New System.Drawing.Size(58, 21)
        Me.Label09.Text = "VERO"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(4, 186)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 21)
        Me.Label10.Text = "ETC호환"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(4, 167)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 21)
        Me.Label11.Text = "뉴TTC450"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(4, 148)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 21)
        Me.Label12.Text = "Terminal"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(4, 129)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 21)
        Me.Label13.Text = "NBBndc"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(4, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 21)
        Me.Label14.Text = "None Serial"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(4, 91)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 20)
        Me.Label15.Text = "NTF3_3"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(4, 72)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 21)
        Me.Label16.Text = "INFRO merge"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(4, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 21)
        Me.Label17.Text = "Cybercafe tech"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(4, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 21)
        Me.Label18.Text = "Cisco equipment"
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(83, 228)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(59, 21)
        Me.TitleLabel.Text = "Ext"
        '
        'ThirdLabel
        '
        Me.ThirdLabel.Location = New System.Drawing.Point(81, 167)
        Me.ThirdLabel.Name = "ThirdLabel"
        Me.ThirdLabel.Size = New System.Drawing.Size(59, 21)
        Me.ThirdLabel.Text = "Ext"
        '
        'FourthLabel
        '
        Me.FourthLabel.Location = New System.Drawing.Point(81, 148)
        Me.FourthLabel.Name = "FourthLabel"
        Me.FourthLabel.Size = New System.Drawing.Size(59, 21)
        Me.FourthLabel.Text = "B2BFPDC"
        '
        'FifthLabel
        '
        Me.FifthLabel.Location = New System.Drawing.Point(81, 129)
        Me.FifthLabel.Name = "FifthLabel"
        Me.FifthLabel.Size = New System.Drawing.Size(59, 21)
        Me.FifthLabel.Text = "IRPC"
        '
        'SixthLabel
        '
        Me.SixthLabel.Location = New System.Drawing.Point(81, 110)
        Me.SixthLabel.Name = "SixthLabel"
        Me.SixthLabel.Size = New System.Drawing.Size(59, 21)
        Me.SixthLabel.Text = "BHQ"
        '
        'SeventhLabel
        '
        Me.SeventhLabel.Location = New System.Drawing.Point(81, 91)
        Me.SeventhLabel.Name = "SeventhLabel"
        Me.SeventhLabel.Size = New System.Drawing.Size(59, 21)
        Me.SeventhLabel.Text = "SPFC"
        '
        'EighthLabel
        '
        Me.EighthLabel.Location = New System.Drawing.Point(81, 72)
        Me.EighthLabel.Name = "EighthLabel"
        Me.EighthLabel.Size = New System.Drawing.Size(59, 21)
        Me.EighthLabel.Text = "Agent"
        '
        'Label01
        '
        Me.Label01.Location = New System.Drawing.Point(81, 53)
        Me.Label01.Name = "Label01"
        Me.Label01.Size = New System.Drawing.Size(59, 21)
        Me.Label01.Text = "TOT"
        '
        'Label02
        '
        Me.Label02.Location = New System.Drawing.Point(81, 34)
        Me.Label02.Name = "Label02"
        Me.Label02.Size = New System.Drawing.Size(82, 21)
        Me.Label02.Text = "FPDC"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(4, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 21)
        Me.Label19.Text = "Company"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.Location = New System.Drawing.Point(80, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 21)
        Me.Label20.Text = "IRPC"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.Location = New System.Drawing.Point(38, 230)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 21)
        Me.Label24.Text = "Warehouse"
        '
        'SecondLabel
        '
        Me.SecondLabel.Location = New System.Drawing.Point(81, 186)
        Me.SecondLabel.Name = "SecondLabel"
        Me.SecondLabel.Size = New System.Drawing.Size(59, 21)
        Me.SecondLabel.Text = "FPDC"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(169, 224)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(21, 21)
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(213, 224)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(21, 21)
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label25.Location = New System.Drawing.Point(168, 2)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(71, 21)
        Me.Label25.Text = "B2B_Tech"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(124, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 21)
        Me.Label26.Text = "TPS"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.Location = New System.Drawing.Point(104, 2)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(25, 21)
        Me.Label27.Text = "DOA"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(72, 2)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(36, 21)
        Me.Label28.Text = "IRCNG"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label29.Location = New System.Drawing.Point(52, 2)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 21)
        Me.Label29.Text = "AC"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(2, 2)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(70, 21)
        Me.Label30.Text = "3BB"
        '
        'SmartFieldForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ContentPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "SmartFieldForm3"
        Me.Text = "Tell me problem"
        Me.ContentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' The controls InitializeComponent creates (the odour, oil-film and PID controls are declared
    ''' in SmartFieldForm3.FormEvents.vb).
    ''' </summary>
    Friend WithEvents SecondaryMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PrimaryMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem01 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem02 As System.Windows.Forms.MenuItem
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents PidComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents SecondaryIntensityButton As System.Windows.Forms.Button
    Friend WithEvents PrimaryIntensityButton As System.Windows.Forms.Button
    Friend WithEvents FirstCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SecondCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThirdCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FourthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FifthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SixthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SeventhCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EighthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NinthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TenthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EleventhCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwelfthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThirteenthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FourteenthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FifteenthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SixteenthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SeventeenthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EighteenthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NineteenthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentiethCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentyFirstCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentySecondCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentyThirdCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentyFourthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentyFifthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentySixthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentySeventhCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentyEighthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TwentyNinthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThirtiethCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThirtyFirstCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThirtySecondCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThirtyThirdCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThirtyFourthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThirtyFifthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThirtySixthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox01 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox02 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox03 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox04 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox05 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox06 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox07 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox08 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox09 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents Label03 As System.Windows.Forms.Label
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents Label04 As System.Windows.Forms.Label
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents Label05 As System.Windows.Forms.Label
    Friend WithEvents Label06 As System.Windows.Forms.Label
    Friend WithEvents Label07 As System.Windows.Forms.Label
    Friend WithEvents Label08 As System.Windows.Forms.Label
    Friend WithEvents Label09 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents Label01 As System.Windows.Forms.Label
    Friend WithEvents Label02 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label

#End Region

End Class
End Namespace
