' Builds the whole screen of a Windows CE form. InitializeComponent creates every control, wires
' the two-level menu, adds all other controls to ContentPanel and gives each fixed pixel bounds
' inside a 240 by 268 client area. The screen has a caption row at y=0, column captions at y=16,
' six period rows from y=46 down to y=161, a timeout row at y=184 and three button rows at y=208,
' 228 and 248. Several labels and text boxes start hidden with the same bounds as visible ones, so
' setting Visible on one changes what that cell shows. The order of ContentPanel's Controls.Add
' calls decides which of two overlapping controls draws on top, so reordering those calls changes
' what is seen. The WithEvents fields stay Nothing until InitializeComponent has run.
Namespace EvraNo
Partial Public Class SmartFieldForm5
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me._mainMenu = New System.Windows.Forms.MainMenu
        Me.FirstMenuItem = New System.Windows.Forms.MenuItem
        Me.SecondMenuItem = New System.Windows.Forms.MenuItem
        Me.ThirdMenuItem = New System.Windows.Forms.MenuItem
        Me.FourthMenuItem = New System.Windows.Forms.MenuItem
        Me.FifthMenuItem = New System.Windows.Forms.MenuItem
        Me.SixthMenuItem = New System.Windows.Forms.MenuItem
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.NinthLabel = New System.Windows.Forms.Label
        Me.EighthLabel = New System.Windows.Forms.Label
        Me.FifthLabel = New System.Windows.Forms.Label
        Me.SeventhLabel = New System.Windows.Forms.Label
        Me.FourthLabel = New System.Windows.Forms.Label
        Me.SixthLabel = New System.Windows.Forms.Label
        Me.ThirdLabel = New System.Windows.Forms.Label
        Me.SecondLabel = New System.Windows.Forms.Label
        Me.FirstLabel = New System.Windows.Forms.Label
        Me.ThirteenthButton = New System.Windows.Forms.Button
        Me.FourteenthButton = New System.Windows.Forms.Button
        Me.SecondCheckBox = New System.Windows.Forms.CheckBox
        Me.FirstTextBox = New System.Windows.Forms.TextBox
        Me.SecondTextBox = New System.Windows.Forms.TextBox
        Me.ThirdTextBox = New System.Windows.Forms.TextBox
        Me.FourthTextBox = New System.Windows.Forms.TextBox
        Me.FifthTextBox = New System.Windows.Forms.TextBox
        Me.SixthTextBox = New System.Windows.Forms.TextBox
        Me.SeventhTextBox = New System.Windows.Forms.TextBox
        Me.EighthTextBox = New System.Windows.Forms.TextBox
        Me.NinthTextBox = New System.Windows.Forms.TextBox
        Me.TenthTextBox = New System.Windows.Forms.TextBox
        Me.EleventhTextBox = New System.Windows.Forms.TextBox
        Me.TwelfthTextBox = New System.Windows.Forms.TextBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.CalculateButton = New System.Windows.Forms.Button
        Me.OkButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.CountTextBox = New System.Windows.Forms.TextBox
        Me.PrimaryCheckBox = New System.Windows.Forms.CheckBox
        Me.ThirdCheckBox = New System.Windows.Forms.CheckBox
        Me.FieldLabel01 = New System.Windows.Forms.Label
        Me.FieldLabel02 = New System.Windows.Forms.Label
        Me.FieldLabel03 = New System.Windows.Forms.Label
        Me.FieldLabel04 = New System.Windows.Forms.Label
        Me.FieldLabel05 = New System.Windows.Forms.Label
        Me.FieldLabel06 = New System.Windows.Forms.Label
        Me.FieldLabel07 = New System.Windows.Forms.Label
        Me.FieldLabel08 = New System.Windows.Forms.Label
        Me.FieldLabel09 = New System.Windows.Forms.Label
        Me.FieldLabel10 = New System.Windows.Forms.Label
        Me.FieldLabel11 = New System.Windows.Forms.Label
        Me.FieldLabel12 = New System.Windows.Forms.Label
        Me.FieldLabel13 = New System.Windows.Forms.Label
        Me.FieldLabel14 = New System.Windows.Forms.Label
        Me.FieldLabel15 = New System.Windows.Forms.Label
        Me.FieldLabel16 = New System.Windows.Forms.Label
        Me.FieldLabel17 = New System.Windows.Forms.Label
        Me.FieldLabel18 = New System.Windows.Forms.Label
        Me.FieldLabel19 = New System.Windows.Forms.Label
        Me.FieldTextBox1 = New System.Windows.Forms.TextBox
        Me.FieldTextBox2 = New System.Windows.Forms.TextBox
        Me.FieldTextBox3 = New System.Windows.Forms.TextBox
        Me.FieldLabel20 = New System.Windows.Forms.Label
        Me.FieldLabel21 = New System.Windows.Forms.Label
        Me.FieldLabel22 = New System.Windows.Forms.Label
        Me.FieldLabel23 = New System.Windows.Forms.Label
        Me.FieldLabel24 = New System.Windows.Forms.Label
        Me.FieldLabel25 = New System.Windows.Forms.Label
        Me.FieldLabel26 = New System.Windows.Forms.Label
        Me.FieldLabel27 = New System.Windows.Forms.Label
        Me.FieldLabel28 = New System.Windows.Forms.Label
        Me.FieldLabel29 = New System.Windows.Forms.Label
        Me.FieldTextBox4 = New System.Windows.Forms.TextBox
        Me.FieldTextBox5 = New System.Windows.Forms.TextBox
        Me.FieldTextBox6 = New System.Windows.Forms.TextBox
        Me.FieldLabel30 = New System.Windows.Forms.Label
        Me.FieldLabel31 = New System.Windows.Forms.Label
        Me.FieldLabel32 = New System.Windows.Forms.Label
        Me.FieldLabel33 = New System.Windows.Forms.Label
        Me.FieldLabel34 = New System.Windows.Forms.Label
        Me.FieldLabel35 = New System.Windows.Forms.Label
        Me.FieldLabel36 = New System.Windows.Forms.Label
        Me.FieldLabel37 = New System.Windows.Forms.Label
        Me.FieldLabel38 = New System.Windows.Forms.Label
        Me.FieldLabel39 = New System.Windows.Forms.Label
        Me.FieldTextBox7 = New System.Windows.Forms.TextBox
        Me.FieldTextBox8 = New System.Windows.Forms.TextBox
        Me.FieldTextBox9 = New System.Windows.Forms.TextBox
        Me.FieldLabel40 = New System.Windows.Forms.Label
        Me.FieldLabel41 = New System.Windows.Forms.Label
        Me.FieldLabel42 = New System.Windows.Forms.Label
        Me.FieldLabel43 = New System.Windows.Forms.Label
        Me.FieldLabel44 = New System.Windows.Forms.Label
        Me.FieldLabel45 = New System.Windows.Forms.Label
        Me.FieldLabel46 = New System.Windows.Forms.Label
        Me.FieldLabel47 = New System.Windows.Forms.Label
        Me.FieldLabel48 = New System.Windows.Forms.Label
        Me.FieldLabel49 = New System.Windows.Forms.Label
        Me.FieldTextBox10 = New System.Windows.Forms.TextBox
        Me.FieldTextBox11 = New System.Windows.Forms.TextBox
        Me.FieldTextBox12 = New System.Windows.Forms.TextBox
        Me.FieldLabel50 = New System.Windows.Forms.Label
        Me.FieldLabel51 = New System.Windows.Forms.Label
        Me.FieldLabel52 = New System.Windows.Forms.Label
        Me.FieldLabel53 = New System.Windows.Forms.Label
        Me.FieldLabel54 = New System.Windows.Forms.Label
        Me.FieldLabel55 = New System.Windows.Forms.Label
        Me.FieldLabel56 = New System.Windows.Forms.Label
        Me.FieldLabel57 = New System.Windows.Forms.Label
        Me.FieldLabel58 = New System.Windows.Forms.Label
        Me.FieldLabel59 = New System.Windows.Forms.Label
        Me.FieldTextBox13 = New System.Windows.Forms.TextBox
        Me.FieldTextBox14 = New System.Windows.Forms.TextBox
        Me.FieldTextBox15 = New System.Windows.Forms.TextBox
        Me.FieldLabel60 = New System.Windows.Forms.Label
        Me.FieldLabel61 = New System.Windows.Forms.Label
        Me.FieldLabel62 = New System.Windows.Forms.Label
        Me.FieldLabel63 = New System.Windows.Forms.Label
        Me.FieldLabel64 = New System.Windows.Forms.Label
        Me.FieldLabel65 = New System.Windows.Forms.Label
        Me.FieldLabel66 = New System.Windows.Forms.Label
        Me.FieldLabel67 = New System.Windows.Forms.Label
        Me.FieldLabel68 = New System.Windows.Forms.Label
        Me.FieldLabel69 = New System.Windows.Forms.Label
        Me.FieldTextBox16 = New System.Windows.Forms.TextBox
        Me.FieldTextBox17 = New System.Windows.Forms.TextBox
        Me.FieldTextBox18 = New System.Windows.Forms.TextBox
        Me.FieldLabel70 = New System.Windows.Forms.Label
        Me.FieldLabel71 = New System.Windows.Forms.Label
        Me.FieldLabel72 = New System.Windows.Forms.Label
        Me.FieldLabel73 = New System.Windows.Forms.Label
        Me.FieldLabel74 = New System.Windows.Forms.Label
        Me.FieldLabel75 = New System.Windows.Forms.Label
        Me.FieldLabel76 = New System.Windows.Forms.Label
        Me.FieldLabel77 = New System.Windows.Forms.Label
        Me.FieldLabel78 = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.FirstMenuItem)
        Me._mainMenu.MenuItems.Add(Me.SecondMenuItem)
        '
        'FirstMenuItem
        '
        Me.FirstMenuItem.Text = "Tagalog"
        '
        'SecondMenuItem
        '
        Me.SecondMenuItem.MenuItems.Add(Me.ThirdMenuItem)
        Me.SecondMenuItem.MenuItems.Add(Me.FifthMenuItem)
        Me.SecondMenuItem.Text = "Menu"
        '
        'ThirdMenuItem
        '
        Me.ThirdMenuItem.MenuItems.Add(Me.FourthMenuItem)
        Me.ThirdMenuItem.Text = "Edit"
        '
        'FourthMenuItem
        '
        Me.FourthMenuItem.Text = "Close"
        '
        'FifthMenuItem
        '
        Me.FifthMenuItem.MenuItems.Add(Me.SixthMenuItem)
        Me.FifthMenuItem.Text = "Help"
        '
        'SixthMenuItem
        '
        Me.SixthMenuItem.Text = "About"
        '
        'ContentPanel
        '
        Me.ContentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ContentPanel.Controls.Add(Me.NinthLabel)
        Me.ContentPanel.Controls.Add(Me.EighthLabel)
        Me.ContentPanel.Controls.Add(Me.FifthLabel)
        Me.ContentPanel.Controls.Add(Me.SeventhLabel)
        Me.ContentPanel.Controls.Add(Me.FourthLabel)
        Me.ContentPanel.Controls.Add(Me.SixthLabel)
        Me.ContentPanel.Controls.Add(Me.ThirdLabel)
        Me.ContentPanel.Controls.Add(Me.SecondLabel)
        Me.ContentPanel.Controls.Add(Me.FirstLabel)
        Me.ContentPanel.Controls.Add(Me.ThirteenthButton)
        Me.ContentPanel.Controls.Add(Me.FourteenthButton)
        Me.ContentPanel.Controls.Add(Me.SecondCheckBox)
        Me.ContentPanel.Controls.Add(Me.FirstTextBox)
        Me.ContentPanel.Controls.Add(Me.SecondTextBox)
        Me.ContentPanel.Controls.Add(Me.ThirdTextBox)
        Me.ContentPanel.Controls.Add(Me.FourthTextBox)
        Me.ContentPanel.Controls.Add(Me.FifthTextBox)
        Me.ContentPanel.Controls.Add(Me.SixthTextBox)
        Me.ContentPanel.Controls.Add(Me.SeventhTextBox)
        Me.ContentPanel.Controls.Add(Me.EighthTextBox)
        Me.ContentPanel.Controls.Add(Me.NinthTextBox)
        Me.ContentPanel.Controls.Add(Me.TenthTextBox)
        Me.ContentPanel.Controls.Add(Me.EleventhTextBox)
        Me.ContentPanel.Controls.Add(Me.TwelfthTextBox)
        Me.ContentPanel.Controls.Add(Me.SaveButton)
        Me.ContentPanel.Controls.Add(Me.CalculateButton)
        Me.ContentPanel.Controls.Add(Me.OkButton)
        Me.ContentPanel.Controls.Add(Me.ApplyButton)
        Me.ContentPanel.Controls.Add(Me.CountTextBox)
        Me.ContentPanel.Controls.Add(Me.PrimaryCheckBox)
        Me.ContentPanel.Controls.Add(Me.ThirdCheckBox)
        Me.ContentPanel.Controls.Add(Me.FieldLabel01)
        Me.ContentPanel.Controls.Add(Me.FieldLabel02)
        Me.ContentPanel.Controls.Add(Me.FieldLabel03)
        Me.ContentPanel.Controls.Add(Me.FieldLabel04)
        Me.ContentPanel.Controls.Add(Me.FieldLabel05)
        Me.ContentPanel.Controls.Add(Me.FieldLabel06)
        Me.ContentPanel.Controls.Add(Me.FieldLabel07)
        Me.ContentPanel.Controls.Add(Me.FieldLabel08)
        Me.ContentPanel.Controls.Add(Me.FieldLabel09)
        Me.ContentPanel.Controls.Add(Me.FieldLabel10)
        Me.ContentPanel.Controls.Add(Me.FieldLabel11)
        Me.ContentPanel.Controls.Add(Me.FieldLabel12)
        Me.ContentPanel.Controls.Add(Me.FieldLabel13)
        Me.ContentPanel.Controls.Add(Me.FieldLabel14)
        Me.ContentPanel.Controls.Add(Me.FieldLabel15)
        Me.ContentPanel.Controls.Add(Me.FieldLabel16)
        Me.ContentPanel.Controls.Add(Me.FieldLabel17)
        Me.ContentPanel.Controls.Add(Me.FieldLabel18)
        Me.ContentPanel.Controls.Add(Me.FieldLabel19)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox1)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox2)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox3)
        Me.ContentPanel.Controls.Add(Me.FieldLabel20)
        Me.ContentPanel.Controls.Add(Me.FieldLabel21)
        Me.ContentPanel.Controls.Add(Me.FieldLabel22)
        Me.ContentPanel.Controls.Add(Me.FieldLabel23)
        Me.ContentPanel.Controls.Add(Me.FieldLabel24)
        Me.ContentPanel.Controls.Add(Me.FieldLabel25)
        Me.ContentPanel.Controls.Add(Me.FieldLabel26)
        Me.ContentPanel.Controls.Add(Me.FieldLabel27)
        Me.ContentPanel.Controls.Add(Me.FieldLabel28)
        Me.ContentPanel.Controls.Add(Me.FieldLabel29)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox4)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox5)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox6)
        Me.ContentPanel.Controls.Add(Me.FieldLabel30)
        Me.ContentPanel.Controls.Add(Me.FieldLabel31)
        Me.ContentPanel.Controls.Add(Me.FieldLabel32)
        Me.ContentPanel.Controls.Add(Me.FieldLabel33)
        Me.ContentPanel.Controls.Add(Me.FieldLabel34)
        Me.ContentPanel.Controls.Add(Me.FieldLabel35)
        Me.ContentPanel.Controls.Add(Me.FieldLabel36)
        Me.ContentPanel.Controls.Add(Me.FieldLabel37)
        Me.ContentPanel.Controls.Add(Me.FieldLabel38)
        Me.ContentPanel.Controls.Add(Me.FieldLabel39)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox7)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox8)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox9)
        Me.ContentPanel.Controls.Add(Me.FieldLabel40)
        Me.ContentPanel.Controls.Add(Me.FieldLabel41)
        Me.ContentPanel.Controls.Add(Me.FieldLabel42)
        Me.ContentPanel.Controls.Add(Me.FieldLabel43)
        Me.ContentPanel.Controls.Add(Me.FieldLabel44)
        Me.ContentPanel.Controls.Add(Me.FieldLabel45)
        Me.ContentPanel.Controls.Add(Me.FieldLabel46)
        Me.ContentPanel.Controls.Add(Me.FieldLabel47)
        Me.ContentPanel.Controls.Add(Me.FieldLabel48)
        Me.ContentPanel.Controls.Add(Me.FieldLabel49)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox10)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox11)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox12)
        Me.ContentPanel.Controls.Add(Me.FieldLabel50)
        Me.ContentPanel.Controls.Add(Me.FieldLabel51)
        Me.ContentPanel.Controls.Add(Me.FieldLabel52)
        Me.ContentPanel.Controls.Add(Me.FieldLabel53)
        Me.ContentPanel.Controls.Add(Me.FieldLabel54)
        Me.ContentPanel.Controls.Add(Me.FieldLabel55)
        Me.ContentPanel.Controls.Add(Me.FieldLabel56)
        Me.ContentPanel.Controls.Add(Me.FieldLabel57)
        Me.ContentPanel.Controls.Add(Me.FieldLabel58)
        Me.ContentPanel.Controls.Add(Me.FieldLabel59)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox13)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox14)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox15)
        Me.ContentPanel.Controls.Add(Me.FieldLabel60)
        Me.ContentPanel.Controls.Add(Me.FieldLabel61)
        Me.ContentPanel.Controls.Add(Me.FieldLabel62)
        Me.ContentPanel.Controls.Add(Me.FieldLabel63)
        Me.ContentPanel.Controls.Add(Me.FieldLabel64)
        Me.ContentPanel.Controls.Add(Me.FieldLabel65)
        Me.ContentPanel.Controls.Add(Me.FieldLabel66)
        Me.ContentPanel.Controls.Add(Me.FieldLabel67)
        Me.ContentPanel.Controls.Add(Me.FieldLabel68)
        Me.ContentPanel.Controls.Add(Me.FieldLabel69)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox16)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox17)
        Me.ContentPanel.Controls.Add(Me.FieldTextBox18)
        Me.ContentPanel.Controls.Add(Me.FieldLabel70)
        Me.ContentPanel.Controls.Add(Me.FieldLabel71)
        Me.ContentPanel.Controls.Add(Me.FieldLabel72)
        Me.ContentPanel.Controls.Add(Me.FieldLabel73)
        Me.ContentPanel.Controls.Add(Me.FieldLabel74)
        Me.ContentPanel.Controls.Add(Me.FieldLabel75)
        Me.ContentPanel.Controls.Add(Me.FieldLabel76)
        Me.ContentPanel.Controls.Add(Me.FieldLabel77)
        Me.ContentPanel.Controls.Add(Me.FieldLabel78)
        Me.ContentPanel.Controls.Add(Me.StatusLabel)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(240, 268)
        '
        'NinthLabel
        '
        Me.NinthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NinthLabel.Location = New System.Drawing.Point(203, 162)
        Me.NinthLabel.Name = "NinthLabel"
        Me.NinthLabel.Size = New System.Drawing.Size(35, 19)
        Me.NinthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.NinthLabel.Visible = False
        '
        'EighthLabel
        '
        Me.EighthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EighthLabel.Location = New System.Drawing.Point(203, 139)
        Me.EighthLabel.Name = "EighthLabel"
        Me.EighthLabel.Size = New System.Drawing.Size(35, 19)
        Me.EighthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.EighthLabel.Visible = False
        '
        'FifthLabel
        '
        Me.FifthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FifthLabel.Location = New System.Drawing.Point(203, 70)
        Me.FifthLabel.Name = "FifthLabel"
        Me.FifthLabel.Size = New System.Drawing.Size(35, 19)
        Me.FifthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.FifthLabel.Visible = False
        '
        'SeventhLabel
        '
        Me.SeventhLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SeventhLabel.Location = New System.Drawing.Point(203, 116)
        Me.SeventhLabel.Name = "SeventhLabel"
        Me.SeventhLabel.Size = New System.Drawing.Size(35, 19)
        Me.SeventhLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SeventhLabel.Visible = False
        '
        'FourthLabel
        '
        Me.FourthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FourthLabel.Location = New System.Drawing.Point(203, 47)
        Me.FourthLabel.Name = "FourthLabel"
        Me.FourthLabel.Size = New System.Drawing.Size(35, 19)
        Me.FourthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.FourthLabel.Visible = False
        '
        'SixthLabel
        '
        Me.SixthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SixthLabel.Location = New System.Drawing.Point(203, 93)
        Me.SixthLabel.Name = "SixthLabel"
        Me.SixthLabel.Size = New System.Drawing.Size(35, 19)
        Me.SixthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SixthLabel.Visible = False
        '
        'ThirdLabel
        '
        Me.ThirdLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ThirdLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirdLabel.Location = New System.Drawing.Point(178, 185)
        Me.ThirdLabel.Name = "ThirdLabel"
        Me.ThirdLabel.Size = New System.Drawing.Size(22, 19)
        Me.ThirdLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ThirdLabel.Visible = False
        '
        'SecondLabel
        '
        Me.SecondLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SecondLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.SecondLabel.Location = New System.Drawing.Point(146, 185)
        Me.SecondLabel.Name = "SecondLabel"
        Me.SecondLabel.Size = New System.Drawing.Size(29, 19)
        Me.SecondLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SecondLabel.Visible = False
        '
        'FirstLabel
        '
        Me.FirstLabel.BackColor = System.Drawing.Color.Black
        Me.FirstLabel.Location = New System.Drawing.Point(145, 184)
        Me.FirstLabel.Name = "FirstLabel"
        Me.FirstLabel.Size = New System.Drawing.Size(31, 21)
        Me.FirstLabel.Text = "YEAR"
        Me.FirstLabel.Visible = False
        '
        'ThirteenthButton
        '
        Me.ThirteenthButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ThirteenthButton.Location = New System.Drawing.Point(214, 248)
        Me.ThirteenthButton.Name = "ThirteenthButton"
        Me.ThirteenthButton.Size = New System.Drawing.Size(24, 18)
        Me.ThirteenthButton.TabIndex = 428
        Me.ThirteenthButton.Text = "CDT"
        '
        'FourteenthButton
        '
        Me.FourteenthButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.FourteenthButton.Location = New System.Drawing.Point(28, 248)
        Me.FourteenthButton.Name = "FourteenthButton"
        Me.FourteenthButton.Size = New System.Drawing.Size(182, 18)
        Me.FourteenthButton.TabIndex = 427
        Me.FourteenthButton.Text = "CHARGE DATE TIME"
        '
        'SecondCheckBox
        '
        Me.SecondCheckBox.Enabled = False
        Me.SecondCheckBox.Location = New System.Drawing.Point(2, 247)
        Me.SecondCheckBox.Name = "SecondCheckBox"
        Me.SecondCheckBox.Size = New System.Drawing.Size(24, 20)
        Me.SecondCheckBox.TabIndex = 426
        '
        'FirstTextBox
        '
        Me.FirstTextBox.BackColor = System.Drawing.Color.White
        Me.FirstTextBox.Location = New System.Drawing.Point(177, 161)
        Me.FirstTextBox.MaxLength = 2
        Me.FirstTextBox.Multiline = True
        Me.FirstTextBox.Name = "FirstTextBox"
        Me.FirstTextBox.Size = New System.Drawing.Size(24, 21)
        Me.FirstTextBox.TabIndex = 345
        Me.FirstTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FirstTextBox.Visible = False
        Me.FirstTextBox.WordWrap = False
        '
        'SecondTextBox
        '
        Me.SecondTextBox.BackColor = System.Drawing.Color.White
        Me.SecondTextBox.Location = New System.Drawing.Point(177, 138)
        Me.SecondTextBox.MaxLength = 2
        Me.SecondTextBox.Multiline = True
        Me.SecondTextBox.Name = "SecondTextBox"
        Me.SecondTextBox.Size = New System.Drawing.Size(24, 21)
        Me.SecondTextBox.TabIndex = 344
        Me.SecondTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SecondTextBox.Visible = False
        Me.SecondTextBox.WordWrap = False
        '
        'ThirdTextBox
        '
        Me.ThirdTextBox.BackColor = System.Drawing.Color.White
        Me.ThirdTextBox.Location = New System.Drawing.Point(177, 115)
        Me.ThirdTextBox.MaxLength = 2
        Me.ThirdTextBox.Multiline = True
        Me.ThirdTextBox.Name = "ThirdTextBox"
        Me.ThirdTextBox.Size = New System.Drawing.Size(24, 21)
        Me.ThirdTextBox.TabIndex = 343
        Me.ThirdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ThirdTextBox.Visible = False
        Me.ThirdTextBox.WordWrap = False
        '
        'FourthTextBox
        '
        Me.FourthTextBox.BackColor = System.Drawing.Color.White
        Me.FourthTextBox.Location = New System.Drawing.Point(177, 92)
        Me.FourthTextBox.MaxLength = 2
        Me.FourthTextBox.Multiline = True
        Me.FourthTextBox.Name = "FourthTextBox"
        Me.FourthTextBox.Size = New System.Drawing.Size(24, 21)
        Me.FourthTextBox.TabIndex = 342
        Me.FourthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FourthTextBox.Visible = False
        Me.FourthTextBox.WordWrap = False
        '
        'FifthTextBox
        '
        Me.FifthTextBox.BackColor = System.Drawing.Color.White
        Me.FifthTextBox.Location = New System.Drawing.Point(177, 69)
        Me.FifthTextBox.MaxLength = 2
        Me.FifthTextBox.Multiline = True
        Me.FifthTextBox.Name = "FifthTextBox"
        Me.FifthTextBox.Size = New System.Drawing.Size(24, 21)
        Me.FifthTextBox.TabIndex = 341
        Me.FifthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FifthTextBox.Visible = False
        Me.FifthTextBox.WordWrap = False
        '
        'SixthTextBox
        '
        Me.SixthTextBox.BackColor = System.Drawing.Color.White
        Me.SixthTextBox.Location = New System.Drawing.Point(177, 46)
        Me.SixthTextBox.MaxLength = 2
        Me.SixthTextBox.Multiline = True
        Me.SixthTextBox.Name = "SixthTextBox"
        Me.SixthTextBox.Size = New System.Drawing.Size(24, 21)
        Me.SixthTextBox.TabIndex = 340
        Me.SixthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SixthTextBox.Visible = False
        Me.SixthTextBox.WordWrap = False
        '
        'SeventhTextBox
        '
        Me.SeventhTextBox.BackColor = System.Drawing.Color.White
        Me.SeventhTextBox.Location = New System.Drawing.Point(145, 161)
        Me.SeventhTextBox.MaxLength = 3
        Me.SeventhTextBox.Multiline = True
        Me.SeventhTextBox.Name = "SeventhTextBox"
        Me.SeventhTextBox.Size = New System.Drawing.Size(31, 21)
        Me.SeventhTextBox.TabIndex = 339
        Me.SeventhTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SeventhTextBox.Visible = False
        Me.SeventhTextBox.WordWrap = False
        '
        'EighthTextBox
        '
        Me.EighthTextBox.BackColor = System.Drawing.Color.White
        Me.EighthTextBox.Location = New System.Drawing.Point(145, 138)
        Me.EighthTextBox.MaxLength = 3
        Me.EighthTextBox.Multiline = True
        Me.EighthTextBox.Name = "EighthTextBox"
        Me.EighthTextBox.Size = New System.Drawing.Size(31, 21)
        Me.EighthTextBox.TabIndex = 338
        Me.EighthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EighthTextBox.Visible = False
        Me.EighthTextBox.WordWrap = False
        '
        'NinthTextBox
        '
        Me.NinthTextBox.BackColor = System.Drawing.Color.White
        Me.NinthTextBox.Location = New System.Drawing.Point(145, 115)
        Me.NinthTextBox.MaxLength = 3
        Me.NinthTextBox.Multiline = True
        Me.NinthTextBox.Name = "NinthTextBox"
        Me.NinthTextBox.Size = New System.Drawing.Size(31, 21)
        Me.NinthTextBox.TabIndex = 337
        Me.NinthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NinthTextBox.Visible = False
        Me.NinthTextBox.WordWrap = False
        '
        'TenthTextBox
        '
        Me.TenthTextBox.BackColor = System.Drawing.Color.White
        Me.TenthTextBox.Location = New System.Drawing.Point(145, 92)
        Me.TenthTextBox.MaxLength = 3
        Me.TenthTextBox.Multiline = True
        Me.TenthTextBox.Name = "TenthTextBox"
        Me.TenthTextBox.Size = New System.Drawing.Size(31, 21)
        Me.TenthTextBox.TabIndex = 336
        Me.TenthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TenthTextBox.Visible = False
        Me.TenthTextBox.WordWrap = False
        '
        'EleventhTextBox
        '
        Me.EleventhTextBox.BackColor = System.Drawing.Color.White
        Me.EleventhTextBox.Location = New System.Drawing.Point(145, 69)
        Me.EleventhTextBox.MaxLength = 3
        Me.EleventhTextBox.Multiline = True
        Me.EleventhTextBox.Name = "EleventhTextBox"
        Me.EleventhTextBox.Size = New System.Drawing.Size(31, 21)
        Me.EleventhTextBox.TabIndex = 335
        Me.EleventhTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EleventhTextBox.Visible = False
        Me.EleventhTextBox.WordWrap = False
        '
        'TwelfthTextBox
        '
        Me.TwelfthTextBox.BackColor = System.Drawing.Color.White
        Me.TwelfthTextBox.Location = New System.Drawing.Point(145, 46)
        Me.TwelfthTextBox.MaxLength = 3
        Me.TwelfthTextBox.Multiline = True
        Me.TwelfthTextBox.Name = "TwelfthTextBox"
        Me.TwelfthTextBox.Size = New System.Drawing.Size(31, 21)
        Me.TwelfthTextBox.TabIndex = 334
        Me.TwelfthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TwelfthTextBox.Visible = False
        Me.TwelfthTextBox.WordWrap = False
        '
        'SaveButton
        '
        Me.SaveButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.SaveButton.Location = New System.Drawing.Point(214, 228)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(24, 18)
        Me.SaveButton.TabIndex = 253
        Me.SaveButton.Text = "C2"
        '
        'CalculateButton
        '
        Me.CalculateButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CalculateButton.Location = New System.Drawing.Point(214, 208)
        Me.CalculateButton.Name = "CalculateButton"
        Me.CalculateButton.Size = New System.Drawing.Size(24, 18)
        Me.CalculateButton.TabIndex = 252
        Me.CalculateButton.Text = "C1"
        '
        'OkButton
        '
        Me.OkButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.OkButton.Location = New System.Drawing.Point(28, 228)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(182, 18)
        Me.OkButton.TabIndex = 171
        Me.OkButton.Text = "CODE 2"
        '
        'ApplyButton
        '
        Me.ApplyButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ApplyButton.Location = New System.Drawing.Point(28, 208)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(182, 18)
        Me.ApplyButton.TabIndex = 170
        Me.ApplyButton.Text = "CODE 1"
        '
        'CountTextBox
        '
        Me.CountTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CountTextBox.Location = New System.Drawing.Point(145, 184)
        Me.CountTextBox.MaxLength = 3
        Me.CountTextBox.Multiline = True
        Me.CountTextBox.Name = "CountTextBox"
        Me.CountTextBox.Size = New System.Drawing.Size(31, 21)
        Me.CountTextBox.TabIndex = 88
        Me.CountTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CountTextBox.WordWrap = False
        '
        'PrimaryCheckBox
        '
        Me.PrimaryCheckBox.Enabled = False
        Me.PrimaryCheckBox.Location = New System.Drawing.Point(2, 227)
        Me.PrimaryCheckBox.Name = "PrimaryCheckBox"
        Me.PrimaryCheckBox.Size = New System.Drawing.Size(24, 20)
        Me.PrimaryCheckBox.TabIndex = 83
        '
        'ThirdCheckBox
        '
        Me.ThirdCheckBox.Enabled = False
        Me.ThirdCheckBox.Location = New System.Drawing.Point(2, 207)
        Me.ThirdCheckBox.Name = "ThirdCheckBox"
        Me.ThirdCheckBox.Size = New System.Drawing.Size(24, 20)
        Me.ThirdCheckBox.TabIndex = 82
        '
        'FieldLabel01
        '
        Me.FieldLabel01.Location = New System.Drawing.Point(22, 0)
        Me.FieldLabel01.Name = "FieldLabel01"
        Me.FieldLabel01.Size = New System.Drawing.Size(20, 16)
        Me.FieldLabel01.Text = "YEAR"
        '
        'FieldLabel02
        '
        Me.FieldLabel02.Location = New System.Drawing.Point(1, 0)
        Me.FieldLabel02.Name = "FieldLabel02"
        Me.FieldLabel02.Size = New System.Drawing.Size(25, 16)
        Me.FieldLabel02.Text = "MONTH"
        '
        'FieldLabel03
        '
        Me.FieldLabel03.Location = New System.Drawing.Point(86, 0)
        Me.FieldLabel03.Name = "FieldLabel03"
        Me.FieldLabel03.Size = New System.Drawing.Size(151, 17)
        Me.FieldLabel03.Text = "CURRENT PHONE NO."
        '
        'FieldLabel04
        '
        Me.FieldLabel04.Location = New System.Drawing.Point(45, 0)
        Me.FieldLabel04.Name = "FieldLabel04"
        Me.FieldLabel04.Size = New System.Drawing.Size(49, 16)
        Me.FieldLabel04.Text = "PERIOD"
        '
        'FieldLabel05
        '
        Me.FieldLabel05.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel05.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldLabel05.Location = New System.Drawing.Point(57, 185)
        Me.FieldLabel05.Name = "FieldLabel05"
        Me.FieldLabel05.Size = New System.Drawing.Size(41, 19)
        Me.FieldLabel05.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel06
        '
        Me.FieldLabel06.BackColor = System.Drawing.Color.Black
        Me.FieldLabel06.Location = New System.Drawing.Point(56, 184)
        Me.FieldLabel06.Name = "FieldLabel06"
        Me.FieldLabel06.Size = New System.Drawing.Size(43, 21)
        Me.FieldLabel06.Text = "PLAN"
        '
        'FieldLabel07
        '
        Me.FieldLabel07.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel07.Location = New System.Drawing.Point(178, 185)
        Me.FieldLabel07.Name = "FieldLabel07"
        Me.FieldLabel07.Size = New System.Drawing.Size(22, 19)
        Me.FieldLabel07.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel08
        '
        Me.FieldLabel08.BackColor = System.Drawing.Color.Black
        Me.FieldLabel08.Location = New System.Drawing.Point(177, 184)
        Me.FieldLabel08.Name = "FieldLabel08"
        Me.FieldLabel08.Size = New System.Drawing.Size(24, 21)
        Me.FieldLabel08.Text = "HRS"
        '
        'FieldLabel09
        '
        Me.FieldLabel09.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel09.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldLabel09.Location = New System.Drawing.Point(101, 185)
        Me.FieldLabel09.Name = "FieldLabel09"
        Me.FieldLabel09.Size = New System.Drawing.Size(42, 19)
        Me.FieldLabel09.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel10
        '
        Me.FieldLabel10.BackColor = System.Drawing.Color.Black
        Me.FieldLabel10.Location = New System.Drawing.Point(100, 184)
        Me.FieldLabel10.Name = "FieldLabel10"
        Me.FieldLabel10.Size = New System.Drawing.Size(44, 21)
        Me.FieldLabel10.Text = "DATE"
        '
        'FieldLabel11
        '
        Me.FieldLabel11.Location = New System.Drawing.Point(1, 185)
        Me.FieldLabel11.Name = "FieldLabel11"
        Me.FieldLabel11.Size = New System.Drawing.Size(59, 20)
        Me.FieldLabel11.Text = "TIMEOUT"
        '
        'FieldLabel12
        '
        Me.FieldLabel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel12.Location = New System.Drawing.Point(203, 162)
        Me.FieldLabel12.Name = "FieldLabel12"
        Me.FieldLabel12.Size = New System.Drawing.Size(35, 19)
        Me.FieldLabel12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel13
        '
        Me.FieldLabel13.BackColor = System.Drawing.Color.Black
        Me.FieldLabel13.Location = New System.Drawing.Point(202, 161)
        Me.FieldLabel13.Name = "FieldLabel13"
        Me.FieldLabel13.Size = New System.Drawing.Size(37, 21)
        Me.FieldLabel13.Text = "MINS"
        '
        'FieldLabel14
        '
        Me.FieldLabel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel14.Location = New System.Drawing.Point(178, 162)
        Me.FieldLabel14.Name = "FieldLabel14"
        Me.FieldLabel14.Size = New System.Drawing.Size(22, 19)
        Me.FieldLabel14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel15
        '
        Me.FieldLabel15.BackColor = System.Drawing.Color.Black
        Me.FieldLabel15.Location = New System.Drawing.Point(177, 161)
        Me.FieldLabel15.Name = "FieldLabel15"
        Me.FieldLabel15.Size = New System.Drawing.Size(24, 21)
        Me.FieldLabel15.Text = "HRS"
        '
        'FieldLabel16
        '
        Me.FieldLabel16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel16.Location = New System.Drawing.Point(146, 162)
        Me.FieldLabel16.Name = "FieldLabel16"
        Me.FieldLabel16.Size = New System.Drawing.Size(29, 19)
        Me.FieldLabel16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel17
        '
        Me.FieldLabel17.BackColor = System.Drawing.Color.Black
        Me.FieldLabel17.Location = New System.Drawing.Point(145, 161)
        Me.FieldLabel17.Name = "FieldLabel17"
        Me.FieldLabel17.Size = New System.Drawing.Size(31, 21)
        Me.FieldLabel17.Text = "YEAR"
        '
        'FieldLabel18
        '
        Me.FieldLabel18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldLabel18.Location = New System.Drawing.Point(101, 162)
        Me.FieldLabel18.Name = "FieldLabel18"
        Me.FieldLabel18.Size = New System.Drawing.Size(42, 19)
        Me.FieldLabel18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel19
        '
        Me.FieldLabel19.BackColor = System.Drawing.Color.Black
        Me.FieldLabel19.Location = New System.Drawing.Point(100, 161)
        Me.FieldLabel19.Name = "FieldLabel19"
        Me.FieldLabel19.Size = New System.Drawing.Size(44, 21)
        Me.FieldLabel19.Text = "DATE"
        '
        'FieldTextBox1
        '
        Me.FieldTextBox1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldTextBox1.Location = New System.Drawing.Point(60, 161)
        Me.FieldTextBox1.MaxLength = 5
        Me.FieldTextBox1.Multiline = True
        Me.FieldTextBox1.Name = "FieldTextBox1"
        Me.FieldTextBox1.Size = New System.Drawing.Size(39, 21)
        Me.FieldTextBox1.TabIndex = 18
        Me.FieldTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox1.WordWrap = False
        '
        'FieldTextBox2
        '
        Me.FieldTextBox2.Location = New System.Drawing.Point(38, 161)
        Me.FieldTextBox2.MaxLength = 2
        Me.FieldTextBox2.Multiline = True
        Me.FieldTextBox2.Name = "FieldTextBox2"
        Me.FieldTextBox2.Size = New System.Drawing.Size(21, 21)
        Me.FieldTextBox2.TabIndex = 17
        '
        'FieldTextBox3
        '
        Me.FieldTextBox3.Location = New System.Drawing.Point(13, 161)
        Me.FieldTextBox3.MaxLength = 2
        Me.FieldTextBox3.Multiline = True
        Me.FieldTextBox3.Name = "FieldTextBox3"
        Me.FieldTextBox3.Size = New System.Drawing.Size(22, 21)
        Me.FieldTextBox3.TabIndex = 16
        Me.FieldTextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox3.WordWrap = False
        '
        'FieldLabel20
        '
        Me.FieldLabel20.Location = New System.Drawing.Point(34, 163)
        Me.FieldLabel20.Name = "FieldLabel20"
        Me.FieldLabel20.Size = New System.Drawing.Size(10, 20)
        Me.FieldLabel20.Text = "-"
        '
        'FieldLabel21
        '
        Me.FieldLabel21.Location = New System.Drawing.Point(0, 164)
        Me.FieldLabel21.Name = "FieldLabel21"
        Me.FieldLabel21.Size = New System.Drawing.Size(17, 20)
        Me.FieldLabel21.Text = "TO"
        '
        'FieldLabel22
        '
        Me.FieldLabel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel22.Location = New System.Drawing.Point(203, 139)
        Me.FieldLabel22.Name = "FieldLabel22"
        Me.FieldLabel22.Size = New System.Drawing.Size(35, 19)
        Me.FieldLabel22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel23
        '
        Me.FieldLabel23.BackColor = System.Drawing.Color.Black
        Me.FieldLabel23.Location = New System.Drawing.Point(202, 138)
        Me.FieldLabel23.Name = "FieldLabel23"
        Me.FieldLabel23.Size = New System.Drawing.Size(37, 21)
        Me.FieldLabel23.Text = "MINS"
        '
        'FieldLabel24
        '
        Me.FieldLabel24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel24.Location = New System.Drawing.Point(178, 139)
        Me.FieldLabel24.Name = "FieldLabel24"
        Me.FieldLabel24.Size = New System.Drawing.Size(22, 19)
        Me.FieldLabel24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel25
        '
        Me.FieldLabel25.BackColor = System.Drawing.Color.Black
        Me.FieldLabel25.Location = New System.Drawing.Point(177, 138)
        Me.FieldLabel25.Name = "FieldLabel25"
        Me.FieldLabel25.Size = New System.Drawing.Size(24, 21)
        Me.FieldLabel25.Text = "HRS"
        '
        'FieldLabel26
        '
        Me.FieldLabel26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel26.Location = New System.Drawing.Point(146, 139)
        Me.FieldLabel26.Name = "FieldLabel26"
        Me.FieldLabel26.Size = New System.Drawing.Size(29, 19)
        Me.FieldLabel26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel27
        '
        Me.FieldLabel27.BackColor = System.Drawing.Color.Black
        Me.FieldLabel27.Location = New System.Drawing.Point(145, 138)
        Me.FieldLabel27.Name = "FieldLabel27"
        Me.FieldLabel27.Size = New System.Drawing.Size(31, 21)
        Me.FieldLabel27.Text = "YEAR"
        '
        'FieldLabel28
        '
        Me.FieldLabel28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldLabel28.Location = New System.Drawing.Point(101, 139)
        Me.FieldLabel28.Name = "FieldLabel28"
        Me.FieldLabel28.Size = New System.Drawing.Size(42, 19)
        Me.FieldLabel28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel29
        '
        Me.FieldLabel29.BackColor = System.Drawing.Color.Black
        Me.FieldLabel29.Location = New System.Drawing.Point(100, 138)
        Me.FieldLabel29.Name = "FieldLabel29"
        Me.FieldLabel29.Size = New System.Drawing.Size(44, 21)
        Me.FieldLabel29.Text = "DATE"
        '
        'FieldTextBox4
        '
        Me.FieldTextBox4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldTextBox4.Location = New System.Drawing.Point(60, 138)
        Me.FieldTextBox4.MaxLength = 5
        Me.FieldTextBox4.Multiline = True
        Me.FieldTextBox4.Name = "FieldTextBox4"
        Me.FieldTextBox4.Size = New System.Drawing.Size(39, 21)
        Me.FieldTextBox4.TabIndex = 15
        Me.FieldTextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox4.WordWrap = False
        '
        'FieldTextBox5
        '
        Me.FieldTextBox5.Location = New System.Drawing.Point(38, 138)
        Me.FieldTextBox5.MaxLength = 2
        Me.FieldTextBox5.Multiline = True
        Me.FieldTextBox5.Name = "FieldTextBox5"
        Me.FieldTextBox5.Size = New System.Drawing.Size(21, 21)
        Me.FieldTextBox5.TabIndex = 14
        '
        'FieldTextBox6
        '
        Me.FieldTextBox6.Location = New System.Drawing.Point(13, 138)
        Me.FieldTextBox6.MaxLength = 2
        Me.FieldTextBox6.Multiline = True
        Me.FieldTextBox6.Name = "FieldTextBox6"
        Me.FieldTextBox6.Size = New System.Drawing.Size(22, 21)
        Me.FieldTextBox6.TabIndex = 13
        Me.FieldTextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox6.WordWrap = False
        '
        'FieldLabel30
        '
        Me.FieldLabel30.Location = New System.Drawing.Point(34, 140)
        Me.FieldLabel30.Name = "FieldLabel30"
        Me.FieldLabel30.Size = New System.Drawing.Size(10, 20)
        Me.FieldLabel30.Text = "-"
        '
        'FieldLabel31
        '
        Me.FieldLabel31.Location = New System.Drawing.Point(0, 141)
        Me.FieldLabel31.Name = "FieldLabel31"
        Me.FieldLabel31.Size = New System.Drawing.Size(17, 20)
        Me.FieldLabel31.Text = "TO"
        '
        'FieldLabel32
        '
        Me.FieldLabel32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel32.Location = New System.Drawing.Point(203, 116)
        Me.FieldLabel32.Name = "FieldLabel32"
        Me.FieldLabel32.Size = New System.Drawing.Size(35, 19)
        Me.FieldLabel32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel33
        '
        Me.FieldLabel33.BackColor = System.Drawing.Color.Black
        Me.FieldLabel33.Location = New System.Drawing.Point(202, 115)
        Me.FieldLabel33.Name = "FieldLabel33"
        Me.FieldLabel33.Size = New System.Drawing.Size(37, 21)
        Me.FieldLabel33.Text = "MINS"
        '
        'FieldLabel34
        '
        Me.FieldLabel34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel34.Location = New System.Drawing.Point(178, 116)
        Me.FieldLabel34.Name = "FieldLabel34"
        Me.FieldLabel34.Size = New System.Drawing.Size(22, 19)
        Me.FieldLabel34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel35
        '
        Me.FieldLabel35.BackColor = System.Drawing.Color.Black
        Me.FieldLabel35.Location = New System.Drawing.Point(177, 115)
        Me.FieldLabel35.Name = "FieldLabel35"
        Me.FieldLabel35.Size = New System.Drawing.Size(24, 21)
        Me.FieldLabel35.Text = "HRS"
        '
        'FieldLabel36
        '
        Me.FieldLabel36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel36.Location = New System.Drawing.Point(146, 116)
        Me.FieldLabel36.Name = "FieldLabel36"
        Me.FieldLabel36.Size = New System.Drawing.Size(29, 19)
        Me.FieldLabel36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel37
        '
        Me.FieldLabel37.BackColor = System.Drawing.Color.Black
        Me.FieldLabel37.Location = New System.Drawing.Point(145, 115)
        Me.FieldLabel37.Name = "FieldLabel37"
        Me.FieldLabel37.Size = New System.Drawing.Size(31, 21)
        Me.FieldLabel37.Text = "YEAR"
        '
        'FieldLabel38
        '
        Me.FieldLabel38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel38.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldLabel38.Location = New System.Drawing.Point(101, 116)
        Me.FieldLabel38.Name = "FieldLabel38"
        Me.FieldLabel38.Size = New System.Drawing.Size(42, 19)
        Me.FieldLabel38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel39
        '
        Me.FieldLabel39.BackColor = System.Drawing.Color.Black
        Me.FieldLabel39.Location = New System.Drawing.Point(100, 115)
        Me.FieldLabel39.Name = "FieldLabel39"
        Me.FieldLabel39.Size = New System.Drawing.Size(44, 21)
        Me.FieldLabel39.Text = "DATE"
        '
        'FieldTextBox7
        '
        Me.FieldTextBox7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldTextBox7.Location = New System.Drawing.Point(60, 115)
        Me.FieldTextBox7.MaxLength = 5
        Me.FieldTextBox7.Multiline = True
        Me.FieldTextBox7.Name = "FieldTextBox7"
        Me.FieldTextBox7.Size = New System.Drawing.Size(39, 21)
        Me.FieldTextBox7.TabIndex = 12
        Me.FieldTextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox7.WordWrap = False
        '
        'FieldTextBox8
        '
        Me.FieldTextBox8.Location = New System.Drawing.Point(38, 115)
        Me.FieldTextBox8.MaxLength = 2
        Me.FieldTextBox8.Multiline = True
        Me.FieldTextBox8.Name = "FieldTextBox8"
        Me.FieldTextBox8.Size = New System.Drawing.Size(21, 21)
        Me.FieldTextBox8.TabIndex = 11
        '
        'FieldTextBox9
        '
        Me.FieldTextBox9.Location = New System.Drawing.Point(13, 115)
        Me.FieldTextBox9.MaxLength = 2
        Me.FieldTextBox9.Multiline = True
        Me.FieldTextBox9.Name = "FieldTextBox9"
        Me.FieldTextBox9.Size = New System.Drawing.Size(22, 21)
        Me.FieldTextBox9.TabIndex = 10
        Me.FieldTextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox9.WordWrap = False
        '
        'FieldLabel40
        '
        Me.FieldLabel40.Location = New System.Drawing.Point(34, 117)
        Me.FieldLabel40.Name = "FieldLabel40"
        Me.FieldLabel40.Size = New System.Drawing.Size(10, 20)
        Me.FieldLabel40.Text = "-"
        '
        'FieldLabel41
        '
        Me.FieldLabel41.Location = New System.Drawing.Point(0, 118)
        Me.FieldLabel41.Name = "FieldLabel41"
        Me.FieldLabel41.Size = New System.Drawing.Size(17, 20)
        Me.FieldLabel41.Text = "TO"
        '
        'FieldLabel42
        '
        Me.FieldLabel42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel42.Location = New System.Drawing.Point(203, 93)
        Me.FieldLabel42.Name = "FieldLabel42"
        Me.FieldLabel42.Size = New System.Drawing.Size(35, 19)
        Me.FieldLabel42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel43
        '
        Me.FieldLabel43.BackColor = System.Drawing.Color.Black
        Me.FieldLabel43.Location = New System.Drawing.Point(202, 92)
        Me.FieldLabel43.Name = "FieldLabel43"
        Me.FieldLabel43.Size = New System.Drawing.Size(37, 21)
        Me.FieldLabel43.Text = "MINS"
        '
        'FieldLabel44
        '
        Me.FieldLabel44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel44.Location = New System.Drawing.Point(178, 93)
        Me.FieldLabel44.Name = "FieldLabel44"
        Me.FieldLabel44.Size = New System.Drawing.Size(22, 19)
        Me.FieldLabel44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel45
        '
        Me.FieldLabel45.BackColor = System.Drawing.Color.Black
        Me.FieldLabel45.Location = New System.Drawing.Point(177, 92)
        Me.FieldLabel45.Name = "FieldLabel45"
        Me.FieldLabel45.Size = New System.Drawing.Size(24, 21)
        Me.FieldLabel45.Text = "HRS"
        '
        'FieldLabel46
        '
        Me.FieldLabel46.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel46.Location = New System.Drawing.Point(146, 93)
        Me.FieldLabel46.Name = "FieldLabel46"
        Me.FieldLabel46.Size = New System.Drawing.Size(29, 19)
        Me.FieldLabel46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel47
        '
        Me.FieldLabel47.BackColor = System.Drawing.Color.Black
        Me.FieldLabel47.Location = New System.Drawing.Point(145, 92)
        Me.FieldLabel47.Name = "FieldLabel47"
        Me.FieldLabel47.Size = New System.Drawing.Size(31, 21)
        Me.FieldLabel47.Text = "YEAR"
        '
        'FieldLabel48
        '
        Me.FieldLabel48.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel48.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldLabel48.Location = New System.Drawing.Point(101, 93)
        Me.FieldLabel48.Name = "FieldLabel48"
        Me.FieldLabel48.Size = New System.Drawing.Size(42, 19)
        Me.FieldLabel48.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel49
        '
        Me.FieldLabel49.BackColor = System.Drawing.Color.Black
        Me.FieldLabel49.Location = New System.Drawing.Point(100, 92)
        Me.FieldLabel49.Name = "FieldLabel49"
        Me.FieldLabel49.Size = New System.Drawing.Size(44, 21)
        Me.FieldLabel49.Text = "DATE"
        '
        'FieldTextBox10
        '
        Me.FieldTextBox10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldTextBox10.Location = New System.Drawing.Point(60, 92)
        Me.FieldTextBox10.MaxLength = 5
        Me.FieldTextBox10.Multiline = True
        Me.FieldTextBox10.Name = "FieldTextBox10"
        Me.FieldTextBox10.Size = New System.Drawing.Size(39, 21)
        Me.FieldTextBox10.TabIndex = 9
        Me.FieldTextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox10.WordWrap = False
        '
        'FieldTextBox11
        '
        Me.FieldTextBox11.Location = New System.Drawing.Point(38, 92)
        Me.FieldTextBox11.MaxLength = 2
        Me.FieldTextBox11.Multiline = True
        Me.FieldTextBox11.Name = "FieldTextBox11"
        Me.FieldTextBox11.Size = New System.Drawing.Size(21, 21)
        Me.FieldTextBox11.TabIndex = 8
        '
        'FieldTextBox12
        '
        Me.FieldTextBox12.Location = New System.Drawing.Point(13, 92)
        Me.FieldTextBox12.MaxLength = 2
        Me.FieldTextBox12.Multiline = True
        Me.FieldTextBox12.Name = "FieldTextBox12"
        Me.FieldTextBox12.Size = New System.Drawing.Size(22, 21)
        Me.FieldTextBox12.TabIndex = 7
        Me.FieldTextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox12.WordWrap = False
        '
        'FieldLabel50
        '
        Me.FieldLabel50.Location = New System.Drawing.Point(34, 94)
        Me.FieldLabel50.Name = "FieldLabel50"
        Me.FieldLabel50.Size = New System.Drawing.Size(10, 20)
        Me.FieldLabel50.Text = "-"
        '
        'FieldLabel51
        '
        Me.FieldLabel51.Location = New System.Drawing.Point(0, 95)
        Me.FieldLabel51.Name = "FieldLabel51"
        Me.FieldLabel51.Size = New System.Drawing.Size(17, 20)
        Me.FieldLabel51.Text = "TO"
        '
        'FieldLabel52
        '
        Me.FieldLabel52.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel52.Location = New System.Drawing.Point(203, 70)
        Me.FieldLabel52.Name = "FieldLabel52"
        Me.FieldLabel52.Size = New System.Drawing.Size(35, 19)
        Me.FieldLabel52.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel53
        '
        Me.FieldLabel53.BackColor = System.Drawing.Color.Black
        Me.FieldLabel53.Location = New System.Drawing.Point(202, 69)
        Me.FieldLabel53.Name = "FieldLabel53"
        Me.FieldLabel53.Size = New System.Drawing.Size(37, 21)
        Me.FieldLabel53.Text = "MINS"
        '
        'FieldLabel54
        '
        Me.FieldLabel54.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel54.Location = New System.Drawing.Point(178, 70)
        Me.FieldLabel54.Name = "FieldLabel54"
        Me.FieldLabel54.Size = New System.Drawing.Size(22, 19)
        Me.FieldLabel54.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel55
        '
        Me.FieldLabel55.BackColor = System.Drawing.Color.Black
        Me.FieldLabel55.Location = New System.Drawing.Point(177, 69)
        Me.FieldLabel55.Name = "FieldLabel55"
        Me.FieldLabel55.Size = New System.Drawing.Size(24, 21)
        Me.FieldLabel55.Text = "HRS"
        '
        'FieldLabel56
        '
        Me.FieldLabel56.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel56.Location = New System.Drawing.Point(146, 70)
        Me.FieldLabel56.Name = "FieldLabel56"
        Me.FieldLabel56.Size = New System.Drawing.Size(29, 19)
        Me.FieldLabel56.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel57
        '
        Me.FieldLabel57.BackColor = System.Drawing.Color.Black
        Me.FieldLabel57.Location = New System.Drawing.Point(145, 69)
        Me.FieldLabel57.Name = "FieldLabel57"
        Me.FieldLabel57.Size = New System.Drawing.Size(31, 21)
        Me.FieldLabel57.Text = "YEAR"
        '
        'FieldLabel58
        '
        Me.FieldLabel58.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel58.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldLabel58.Location = New System.Drawing.Point(101, 70)
        Me.FieldLabel58.Name = "FieldLabel58"
        Me.FieldLabel58.Size = New System.Drawing.Size(42, 19)
        Me.FieldLabel58.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel59
        '
        Me.FieldLabel59.BackColor = System.Drawing.Color.Black
        Me.FieldLabel59.Location = New System.Drawing.Point(100, 69)
        Me.FieldLabel59.Name = "FieldLabel59"
        Me.FieldLabel59.Size = New System.Drawing.Size(44, 21)
        Me.FieldLabel59.Text = "DATE"
        '
        'FieldTextBox13
        '
        Me.FieldTextBox13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldTextBox13.Location = New System.Drawing.Point(60, 69)
        Me.FieldTextBox13.MaxLength = 5
        Me.FieldTextBox13.Multiline = True
        Me.FieldTextBox13.Name = "FieldTextBox13"
        Me.FieldTextBox13.Size = New System.Drawing.Size(39, 21)
        Me.FieldTextBox13.TabIndex = 6
        Me.FieldTextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox13.WordWrap = False
        '
        'FieldTextBox14
        '
        Me.FieldTextBox14.Location = New System.Drawing.Point(38, 69)
        Me.FieldTextBox14.MaxLength = 2
        Me.FieldTextBox14.Multiline = True
        Me.FieldTextBox14.Name = "FieldTextBox14"
        Me.FieldTextBox14.Size = New System.Drawing.Size(21, 21)
        Me.FieldTextBox14.TabIndex = 5
        '
        'FieldTextBox15
        '
        Me.FieldTextBox15.Location = New System.Drawing.Point(13, 69)
        Me.FieldTextBox15.MaxLength = 2
        Me.FieldTextBox15.Multiline = True
        Me.FieldTextBox15.Name = "FieldTextBox15"
        Me.FieldTextBox15.Size = New System.Drawing.Size(22, 21)
        Me.FieldTextBox15.TabIndex = 4
        Me.FieldTextBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox15.WordWrap = False
        '
        'FieldLabel60
        '
        Me.FieldLabel60.Location = New System.Drawing.Point(34, 71)
        Me.FieldLabel60.Name = "FieldLabel60"
        Me.FieldLabel60.Size = New System.Drawing.Size(10, 20)
        Me.FieldLabel60.Text = "-"
        '
        'FieldLabel61
        '
        Me.FieldLabel61.Location = New System.Drawing.Point(0, 71)
        Me.FieldLabel61.Name = "FieldLabel61"
        Me.FieldLabel61.Size = New System.Drawing.Size(17, 20)
        Me.FieldLabel61.Text = "TO"
        '
        'FieldLabel62
        '
        Me.FieldLabel62.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel62.Location = New System.Drawing.Point(203, 47)
        Me.FieldLabel62.Name = "FieldLabel62"
        Me.FieldLabel62.Size = New System.Drawing.Size(35, 19)
        Me.FieldLabel62.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel63
        '
        Me.FieldLabel63.BackColor = System.Drawing.Color.Black
        Me.FieldLabel63.Location = New System.Drawing.Point(202, 46)
        Me.FieldLabel63.Name = "FieldLabel63"
        Me.FieldLabel63.Size = New System.Drawing.Size(37, 21)
        Me.FieldLabel63.Text = "MINS"
        '
        'FieldLabel64
        '
        Me.FieldLabel64.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel64.Location = New System.Drawing.Point(178, 47)
        Me.FieldLabel64.Name = "FieldLabel64"
        Me.FieldLabel64.Size = New System.Drawing.Size(22, 19)
        Me.FieldLabel64.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel65
        '
        Me.FieldLabel65.BackColor = System.Drawing.Color.Black
        Me.FieldLabel65.Location = New System.Drawing.Point(177, 46)
        Me.FieldLabel65.Name = "FieldLabel65"
        Me.FieldLabel65.Size = New System.Drawing.Size(24, 21)
        Me.FieldLabel65.Text = "HRS"
        '
        'FieldLabel66
        '
        Me.FieldLabel66.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel66.Location = New System.Drawing.Point(146, 47)
        Me.FieldLabel66.Name = "FieldLabel66"
        Me.FieldLabel66.Size = New System.Drawing.Size(29, 19)
        Me.FieldLabel66.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel67
        '
        Me.FieldLabel67.BackColor = System.Drawing.Color.Black
        Me.FieldLabel67.Location = New System.Drawing.Point(145, 46)
        Me.FieldLabel67.Name = "FieldLabel67"
        Me.FieldLabel67.Size = New System.Drawing.Size(31, 21)
        Me.FieldLabel67.Text = "YEAR"
        '
        'FieldLabel68
        '
        Me.FieldLabel68.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FieldLabel68.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldLabel68.Location = New System.Drawing.Point(101, 47)
        Me.FieldLabel68.Name = "FieldLabel68"
        Me.FieldLabel68.Size = New System.Drawing.Size(42, 19)
        Me.FieldLabel68.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FieldLabel69
        '
        Me.FieldLabel69.BackColor = System.Drawing.Color.Black
        Me.FieldLabel69.Location = New System.Drawing.Point(100, 46)
        Me.FieldLabel69.Name = "FieldLabel69"
        Me.FieldLabel69.Size = New System.Drawing.Size(44, 21)
        Me.FieldLabel69.Text = "DATE"
        '
        'FieldTextBox16
        '
        Me.FieldTextBox16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FieldTextBox16.Location = New System.Drawing.Point(60, 46)
        Me.FieldTextBox16.MaxLength = 5
        Me.FieldTextBox16.Multiline = True
        Me.FieldTextBox16.Name = "FieldTextBox16"
        Me.FieldTextBox16.Size = New System.Drawing.Size(39, 21)
        Me.FieldTextBox16.TabIndex = 3
        Me.FieldTextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox16.WordWrap = False
        '
        'FieldTextBox17
        '
        Me.FieldTextBox17.Location = New System.Drawing.Point(38, 46)
        Me.FieldTextBox17.MaxLength = 2
        Me.FieldTextBox17.Multiline = True
        Me.FieldTextBox17.Name = "FieldTextBox17"
        Me.FieldTextBox17.Size = New System.Drawing.Size(21, 21)
        Me.FieldTextBox17.TabIndex = 2
        '
        'FieldTextBox18
        '
        Me.FieldTextBox18.Location = New System.Drawing.Point(13, 46)
        Me.FieldTextBox18.MaxLength = 2
        Me.FieldTextBox18.Multiline = True
        Me.FieldTextBox18.Name = "FieldTextBox18"
        Me.FieldTextBox18.Size = New System.Drawing.Size(22, 21)
        Me.FieldTextBox18.TabIndex = 1
        Me.FieldTextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FieldTextBox18.WordWrap = False
        '
        'FieldLabel70
        '
        Me.FieldLabel70.Location = New System.Drawing.Point(34, 48)
        Me.FieldLabel70.Name = "FieldLabel70"
        Me.FieldLabel70.Size = New System.Drawing.Size(10, 20)
        Me.FieldLabel70.Text = "-"
        '
        'FieldLabel71
        '
        Me.FieldLabel71.Location = New System.Drawing.Point(0, 48)
        Me.FieldLabel71.Name = "FieldLabel71"
        Me.FieldLabel71.Size = New System.Drawing.Size(17, 20)
        Me.FieldLabel71.Text = "FR"
        '
        'FieldLabel72
        '
        Me.FieldLabel72.Location = New System.Drawing.Point(202, 17)
        Me.FieldLabel72.Name = "FieldLabel72"
        Me.FieldLabel72.Size = New System.Drawing.Size(36, 30)
        Me.FieldLabel72.Text = "2ND CHRG"
        Me.FieldLabel72.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FieldLabel73
        '
        Me.FieldLabel73.Location = New System.Drawing.Point(138, 17)
        Me.FieldLabel73.Name = "FieldLabel73"
        Me.FieldLabel73.Size = New System.Drawing.Size(36, 30)
        Me.FieldLabel73.Text = "1ST CHRG"
        Me.FieldLabel73.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FieldLabel74
        '
        Me.FieldLabel74.Location = New System.Drawing.Point(105, 17)
        Me.FieldLabel74.Name = "FieldLabel74"
        Me.FieldLabel74.Size = New System.Drawing.Size(25, 30)
        Me.FieldLabel74.Text = "NO. OF CHRG"
        Me.FieldLabel74.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FieldLabel75
        '
        Me.FieldLabel75.Location = New System.Drawing.Point(61, 16)
        Me.FieldLabel75.Name = "FieldLabel75"
        Me.FieldLabel75.Size = New System.Drawing.Size(32, 30)
        Me.FieldLabel75.Text = "NO. OF UNITS"
        Me.FieldLabel75.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FieldLabel76
        '
        Me.FieldLabel76.Location = New System.Drawing.Point(25, 16)
        Me.FieldLabel76.Name = "FieldLabel76"
        Me.FieldLabel76.Size = New System.Drawing.Size(37, 30)
        Me.FieldLabel76.Text = "NEW UNIT"
        Me.FieldLabel76.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FieldLabel77
        '
        Me.FieldLabel77.Location = New System.Drawing.Point(1, 16)
        Me.FieldLabel77.Name = "FieldLabel77"
        Me.FieldLabel77.Size = New System.Drawing.Size(31, 30)
        Me.FieldLabel77.Text = "CODE UNIT"
        '
        'FieldLabel78
        '
        Me.FieldLabel78.Location = New System.Drawing.Point(165, 17)
        Me.FieldLabel78.Name = "FieldLabel78"
        Me.FieldLabel78.Size = New System.Drawing.Size(45, 30)
        Me.FieldLabel78.Text = "OFF USED"
        Me.FieldLabel78.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(177, 46)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(62, 159)
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.StatusLabel.Visible = False
        '
        'SmartFieldForm5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ContentPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "SmartFieldForm5"
        Me.Text = "Job Request 10"
        Me.ContentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' A top-level item with no submenu, so any action for it must come from a Click handler;
    ''' WithEvents lets such a handler attach through a Handles clause.
    ''' </summary>
    Friend WithEvents FirstMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Second of the two top-level items, captioned "Menu". It opens a submenu made of
    ''' ThirdMenuItem (Edit) and FifthMenuItem (Help), and each of those nests one more level.
    ''' </summary>
    Friend WithEvents SecondMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Edit's only child is FourthMenuItem ("Close"), just as Help (FifthMenuItem) has only
    ''' SixthMenuItem ("About").
    ''' </summary>
    Friend WithEvents ThirdMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Leaf captioned "Close", three levels down (Menu, Edit, Close). As a leaf it raises Click
    ''' when chosen instead of opening a submenu.
    ''' </summary>
    Friend WithEvents FourthMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Parent item captioned "Help", the second child of SecondMenuItem. Choosing it opens its
    ''' submenu rather than raising an action of its own.
    ''' </summary>
    Friend WithEvents FifthMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Leaf captioned "About", reached through Menu, Help, About.
    ''' </summary>
    Friend WithEvents SixthMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Parent of every control except the menu. Its 240 by 268 size equals the form's ClientSize,
    ''' so the form's AutoScroll and 96-dpi scaling act on it as one block. Layout is suspended
    ''' while children are added and resumed without forcing a pass.
    ''' </summary>
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' NinthLabel, EighthLabel, SeventhLabel, SixthLabel, FifthLabel and FourthLabel are hidden
    ''' yellow boxes at x=203 on rows y=162, 139, 116, 93, 70 and 47. Each has exactly the bounds of
    ''' the visible MINS value label on its row (FieldLabel12, 22, 32, 42, 52 and 62). They are
    ''' added to ContentPanel earlier, so a shown one draws over the label it matches.
    ''' </summary>
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The digit in these names does not follow screen position: FifthLabel is the y=70 row and
    ''' FourthLabel is the top row at y=47.
    ''' </summary>
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' ThirdLabel and SecondLabel are the same kind of hidden overlay on the timeout row.
    ''' ThirdLabel matches FieldLabel07, the HRS value at (178,185). SecondLabel sits one pixel
    ''' inside the hidden black FirstLabel ("YEAR") at (145,184), the spot CountTextBox fills while
    ''' they stay hidden.
    ''' </summary>
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Its 29 by 19 yellow box at x=146 copies the YEAR value labels of the period rows, such as
    ''' FieldLabel16. Its Tahoma 8 font matches the DATE values instead.
    ''' </summary>
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Its bounds equal CountTextBox's exactly, and it is added to ContentPanel before
    ''' CountTextBox. If it is shown while CountTextBox stays visible, this black frame draws over
    ''' the entry box.
    ''' </summary>
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Rows y=208, 228 and 248 share one pattern: a disabled check box at x=2, a 182-wide caption
    ''' button at x=28 and a 24-wide button at x=214. On row 248 these are SecondCheckBox,
    ''' FourteenthButton ("CHARGE DATE TIME") and ThirteenthButton ("CDT"). Being disabled, the
    ''' check boxes cannot be toggled by the user and are skipped when tabbing.
    ''' </summary>
    Friend WithEvents ThirteenthButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The caption button of row y=248 has TabIndex 427, between SecondCheckBox (426) and
    ''' ThirteenthButton (428). This puts the row at the very end of the tab order.
    ''' </summary>
    Friend WithEvents FourteenthButton As System.Windows.Forms.Button
    Friend WithEvents SecondCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' FirstTextBox to SixthTextBox (2 characters) and SeventhTextBox to TwelfthTextBox (3
    ''' characters) are hidden editors placed exactly over the HRS and YEAR frames of the six period
    ''' rows, bottom row first. Their tab indexes run down the YEAR column (334 to 339) and then
    ''' down the HRS column (340 to 345).
    ''' </summary>
    Friend WithEvents FirstTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each of these hidden editors is Multiline with WordWrap off and right-aligned, like the
    ''' visible boxes at x=13 and x=60. Row y=138 uses this box for HRS and EighthTextBox for YEAR.
    ''' </summary>
    Friend WithEvents SecondTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FourthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FifthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SixthTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The first of the 3-character YEAR editors, at (145,161) over FieldLabel17. It has the same
    ''' size as the green CountTextBox but starts white and hidden.
    ''' </summary>
    Friend WithEvents SeventhTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EighthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NinthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EleventhTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TwelfthTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SaveButton ("C2") and CalculateButton ("C1") are the small buttons on rows y=228 and 208,
    ''' beside OkButton ("CODE 2") and ApplyButton ("CODE 1").
    ''' </summary>
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Tabbing visits both wide CODE buttons (170, 171) before C1 (252) and C2 (253). Tab order
    ''' therefore runs down one column, then down the other.
    ''' </summary>
    Friend WithEvents CalculateButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    ''' <summary>
    ''' All six buttons on the code rows use Tahoma 9 and are 18 pixels high. The rows step 20
    ''' pixels apart: 208, 228, 248.
    ''' </summary>
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Entry box for the timeout row: green, right-aligned and limited to 3 characters, in the YEAR
    ''' slot at (145,184). With TabIndex 88 it is reached after the period rows (1 to 18) and before
    ''' the CODE buttons (170 onward).
    ''' </summary>
    Friend WithEvents CountTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Disabled box at (2,227) on the CODE 2 row. Its TabIndex 83, like ThirdCheckBox's 82, falls
    ''' between the period rows and CountTextBox, but this only matters if it becomes enabled.
    ''' </summary>
    Friend WithEvents PrimaryCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Disabled box at (2,207) on the CODE 1 row.
    ''' </summary>
    Friend WithEvents ThirdCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' FieldLabel01 to FieldLabel04 make the caption row at y=0.
    ''' </summary>
    Friend WithEvents FieldLabel01 As System.Windows.Forms.Label
    ''' <summary>
    ''' Left to right, the caption row reads FieldLabel02 MONTH (x=1), FieldLabel01 YEAR (x=22),
    ''' FieldLabel04 PERIOD (x=45) and FieldLabel03 CURRENT PHONE NO. (x=86). Neighbouring bounds
    ''' overlap by a few pixels, and the label added to ContentPanel earlier draws on top.
    ''' </summary>
    Friend WithEvents FieldLabel02 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel03 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel04 As System.Windows.Forms.Label
    ''' <summary>
    ''' FieldLabel05 to FieldLabel11 build the timeout row at y=184. Each yellow value label (05,
    ''' 07, 09) sits one pixel inside a black label two pixels larger (06 PLAN, 08 HRS, 10 DATE).
    ''' The black label therefore shows only as a border, with its caption under the value.
    ''' </summary>
    Friend WithEvents FieldLabel05 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel06 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel07 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel08 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel09 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Caption of the timeout row at x=1, left of the PLAN frame at x=56. Unlike the value labels
    ''' beside it, it has no black frame and no fill.
    ''' </summary>
    Friend WithEvents FieldLabel11 As System.Windows.Forms.Label
    ''' <summary>
    ''' FieldLabel12 to FieldLabel19 are the bottom row's value pairs, each yellow label followed by
    ''' its black frame: 12/13 MINS, 14/15 HRS, 16/17 YEAR, 18/19 DATE. Each higher row repeats this
    ''' order with numbers 10 higher.
    ''' </summary>
    Friend WithEvents FieldLabel12 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel13 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel14 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel15 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel16 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel17 As System.Windows.Forms.Label
    ''' <summary>
    ''' In each period row only the DATE value sets Tahoma 8, matching the 5-character box beside
    ''' it. The HRS, YEAR and MINS values keep the form's default font.
    ''' </summary>
    Friend WithEvents FieldLabel18 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel19 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each period row has a 2-character box at x=13, a "-" label, a 2-character box at x=38 and a
    ''' 5-character box at x=60. After them come yellow DATE, YEAR, HRS and MINS value labels framed
    ''' in black. FieldTextBox1 to 3 with FieldLabel12 to 21 form the bottom row at y=161, and the
    ''' rows repeat every 23 pixels up to y=46.
    ''' </summary>
    Friend WithEvents FieldTextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Middle 2-character box at (38,161). Unlike the boxes at x=13 and x=60, it keeps default left
    ''' alignment and word wrap.
    ''' </summary>
    Friend WithEvents FieldTextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Rightmost-declared but leftmost on screen: a right-aligned 2-character box at x=13 that ends
    ''' at x=35.
    ''' </summary>
    Friend WithEvents FieldTextBox3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This 10-pixel "-" spans x=34 to 44, so it overlaps both the box ending at 35 and the box
    ''' starting at 38. It is added after them, so the boxes draw over it.
    ''' </summary>
    Friend WithEvents FieldLabel20 As System.Windows.Forms.Label
    ''' <summary>
    ''' This row's caption reads "TO", as on every row except the top one, whose FieldLabel71 reads
    ''' "FR".
    ''' </summary>
    Friend WithEvents FieldLabel21 As System.Windows.Forms.Label
    ''' <summary>
    ''' Rows from the bottom up: y=161 (FieldTextBox1 to 3, FieldLabel12 to 21), 138 (4 to 6, 22 to
    ''' 31), 115 (7 to 9, 32 to 41), 92 (10 to 12, 42 to 51), 69 (13 to 15, 52 to 61) and 46 (16 to
    ''' 18, 62 to 71).
    ''' </summary>
    Friend WithEvents FieldLabel22 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel23 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel24 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel25 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel26 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel27 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel28 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel29 As System.Windows.Forms.Label
    Friend WithEvents FieldTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents FieldTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents FieldTextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents FieldLabel30 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel31 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel32 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel33 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel34 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel35 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel36 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel37 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel38 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel39 As System.Windows.Forms.Label
    Friend WithEvents FieldTextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents FieldTextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents FieldTextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents FieldLabel40 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel41 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel42 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel43 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel44 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel45 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel46 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel47 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel48 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel49 As System.Windows.Forms.Label
    Friend WithEvents FieldTextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents FieldTextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents FieldTextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents FieldLabel50 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel51 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel52 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel53 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel54 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel55 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel56 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel57 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel58 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel59 As System.Windows.Forms.Label
    Friend WithEvents FieldTextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents FieldTextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents FieldTextBox15 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' On this row the "-" and "TO" labels both sit at y=71, two pixels below the boxes. On the
    ''' other rows the caption sits one pixel lower than the dash.
    ''' </summary>
    Friend WithEvents FieldLabel60 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel61 As System.Windows.Forms.Label
    ''' <summary>
    ''' The top row's MINS value, with the same bounds as the hidden FourthLabel. It also lies under
    ''' the hidden StatusLabel's area, but draws over it because it is added earlier.
    ''' </summary>
    Friend WithEvents FieldLabel62 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel63 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel64 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel65 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel66 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel67 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel68 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel69 As System.Windows.Forms.Label
    ''' <summary>
    ''' FieldTextBox18, 17 and 16 take tab indexes 1, 2 and 3, so tabbing starts on the top row. It
    ''' then moves left to right through each lower row and ends at FieldTextBox1 (18).
    ''' </summary>
    Friend WithEvents FieldTextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents FieldTextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents FieldTextBox18 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Dash between the top row's two 2-character boxes, at the same x=34 as every other row's
    ''' dash.
    ''' </summary>
    Friend WithEvents FieldLabel70 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel71 As System.Windows.Forms.Label
    ''' <summary>
    ''' FieldLabel72 to FieldLabel78 are the two-line column captions at y=16 and 17, above the
    ''' period rows.
    ''' </summary>
    Friend WithEvents FieldLabel72 As System.Windows.Forms.Label
    ''' <summary>
    ''' Left to right the column captions are FieldLabel77 CODE UNIT (x=1), 76 NEW UNIT (25), 75 NO.
    ''' OF UNITS (61), 74 NO. OF CHRG (105), 73 1ST CHRG (138), 78 OFF USED (165) and 72 2ND CHRG
    ''' (202). All except FieldLabel77 are centred.
    ''' </summary>
    Friend WithEvents FieldLabel73 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel74 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel75 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel76 As System.Windows.Forms.Label
    Friend WithEvents FieldLabel77 As System.Windows.Forms.Label
    ''' <summary>
    ''' At 45 pixels wide, starting at x=165, it overlaps 1ST CHRG (ending at 174) and reaches past
    ''' the start of 2ND CHRG at 202.
    ''' </summary>
    Friend WithEvents FieldLabel78 As System.Windows.Forms.Label
    ''' <summary>
    ''' Hidden white block at (177,46), 62 by 159, covering the HRS and MINS columns of all six rows
    ''' and the timeout HRS cell. It is added to ContentPanel last, so the visible labels in that
    ''' area draw over it.
    ''' </summary>
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Soft input panel created with _components, which holds it as a component. No properties are
    ''' set on it here.
    ''' </summary>
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel

#End Region

End Class
End Namespace
