Namespace EvraNo
Partial Class SmartFieldForm6
    Inherits System.Windows.Forms.Form

    Friend WithEvents GetFirstMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents GetSecondMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ThirdMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FourthMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FirstMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FifthMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SecondMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents GetThirdMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents GetFourthMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents GetFirstLabel As System.Windows.Forms.Label
    Friend WithEvents GetSecondLabel As System.Windows.Forms.Label
    Friend WithEvents GetThirdLabel As System.Windows.Forms.Label
    Friend WithEvents GetFirstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetFourthLabel As System.Windows.Forms.Label
    Friend WithEvents GetSecondTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetFifthLabel As System.Windows.Forms.Label
    Friend WithEvents GetThirdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetSixthLabel As System.Windows.Forms.Label
    Friend WithEvents GetFourthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetFirstCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GetSeventhLabel As System.Windows.Forms.Label
    Friend WithEvents GetEighthLabel As System.Windows.Forms.Label
    Friend WithEvents GetNinthLabel As System.Windows.Forms.Label
    Friend WithEvents GetFifthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetFirstComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GetSecondComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GetTenthLabel As System.Windows.Forms.Label
    Friend WithEvents GetEleventhLabel As System.Windows.Forms.Label
    Friend WithEvents GetTwelfthLabel As System.Windows.Forms.Label
    Friend WithEvents GetThirteenthLabel As System.Windows.Forms.Label
    Friend WithEvents GetFourteenthLabel As System.Windows.Forms.Label
    Friend WithEvents GetFifteenthLabel As System.Windows.Forms.Label
    Friend WithEvents GetFirstButton As System.Windows.Forms.Button
    Friend WithEvents GetSixteenthLabel As System.Windows.Forms.Label
    Friend WithEvents GetThirdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GetSecondButton As System.Windows.Forms.Button
    Friend WithEvents GetSeventeenthLabel As System.Windows.Forms.Label
    Friend WithEvents GetEighteenthLabel As System.Windows.Forms.Label
    Friend WithEvents GetPanel As System.Windows.Forms.Panel
    Friend WithEvents KdPercBijmenging7Button As System.Windows.Forms.Button
    Friend WithEvents KdPercBijmenging6Button As System.Windows.Forms.Button
    Friend WithEvents KdPercBijmenging5Button As System.Windows.Forms.Button
    Friend WithEvents KdPercBijmenging4Button As System.Windows.Forms.Button
    Friend WithEvents KdPercBijmenging3Button As System.Windows.Forms.Button
    Friend WithEvents KdPercBijmenging2Button As System.Windows.Forms.Button
    Friend WithEvents KdPercBijmenging1Button As System.Windows.Forms.Button
    Friend WithEvents EleventhTextBox As System.Windows.Forms.TextBox
    Friend Perc6TextBox As System.Windows.Forms.TextBox
    Friend Perc5TextBox As System.Windows.Forms.TextBox
    Friend Perc4TextBox As System.Windows.Forms.TextBox
    Friend Perc3TextBox As System.Windows.Forms.TextBox
    Friend Perc2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents TenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EighthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SeventhTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FifthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GetSixthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TwelfthLabel As System.Windows.Forms.Label
    Friend WithEvents NinthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirteenthLabel As System.Windows.Forms.Label
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EleventhLabel As System.Windows.Forms.Label
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents FourthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents GetNineteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents GetTwentiethLabel As System.Windows.Forms.Label
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents GetThirdButton As System.Windows.Forms.Button
    Friend WithEvents ThirdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents FourteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventeenthLabel As System.Windows.Forms.Label
    Friend WithEvents FifteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SixteenthLabel As System.Windows.Forms.Label
    Friend WithEvents EighteenthLabel As System.Windows.Forms.Label
    Friend WithEvents NineteenthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentiethLabel As System.Windows.Forms.Label
    Friend WithEvents GetInputPanel As Microsoft.WindowsCE.Forms.InputPanel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me._mainMenu = New System.Windows.Forms.MainMenu
        Me.GetFirstMenuItem = New System.Windows.Forms.MenuItem
        Me.GetSecondMenuItem = New System.Windows.Forms.MenuItem
        Me.ThirdMenuItem = New System.Windows.Forms.MenuItem
        Me.FourthMenuItem = New System.Windows.Forms.MenuItem
        Me.FirstMenuItem = New System.Windows.Forms.MenuItem
        Me.FifthMenuItem = New System.Windows.Forms.MenuItem
        Me.SecondMenuItem = New System.Windows.Forms.MenuItem
        Me.GetThirdMenuItem = New System.Windows.Forms.MenuItem
        Me.GetFourthMenuItem = New System.Windows.Forms.MenuItem
        Me.GetFirstLabel = New System.Windows.Forms.Label
        Me.GetSecondLabel = New System.Windows.Forms.Label
        Me.GetThirdLabel = New System.Windows.Forms.Label
        Me.GetFirstTextBox = New System.Windows.Forms.TextBox
        Me.GetFourthLabel = New System.Windows.Forms.Label
        Me.GetSecondTextBox = New System.Windows.Forms.TextBox
        Me.GetFifthLabel = New System.Windows.Forms.Label
        Me.GetThirdTextBox = New System.Windows.Forms.TextBox
        Me.GetSixthLabel = New System.Windows.Forms.Label
        Me.GetFourthTextBox = New System.Windows.Forms.TextBox
        Me.GetFirstCheckBox = New System.Windows.Forms.CheckBox
        Me.GetSeventhLabel = New System.Windows.Forms.Label
        Me.GetEighthLabel = New System.Windows.Forms.Label
        Me.GetNinthLabel = New System.Windows.Forms.Label
        Me.GetFifthTextBox = New System.Windows.Forms.TextBox
        Me.GetFirstComboBox = New System.Windows.Forms.ComboBox
        Me.GetSecondComboBox = New System.Windows.Forms.ComboBox
        Me.GetTenthLabel = New System.Windows.Forms.Label
        Me.GetEleventhLabel = New System.Windows.Forms.Label
        Me.GetTwelfthLabel = New System.Windows.Forms.Label
        Me.GetThirteenthLabel = New System.Windows.Forms.Label
        Me.GetFourteenthLabel = New System.Windows.Forms.Label
        Me.GetFifteenthLabel = New System.Windows.Forms.Label
        Me.GetFirstButton = New System.Windows.Forms.Button
        Me.GetSixteenthLabel = New System.Windows.Forms.Label
        Me.GetThirdComboBox = New System.Windows.Forms.ComboBox
        Me.GetSecondButton = New System.Windows.Forms.Button
        Me.GetSeventeenthLabel = New System.Windows.Forms.Label
        Me.GetEighteenthLabel = New System.Windows.Forms.Label
        Me.GetPanel = New System.Windows.Forms.Panel
        Me.KdPercBijmenging7Button = New System.Windows.Forms.Button
        Me.KdPercBijmenging6Button = New System.Windows.Forms.Button
        Me.KdPercBijmenging5Button = New System.Windows.Forms.Button
        Me.KdPercBijmenging4Button = New System.Windows.Forms.Button
        Me.KdPercBijmenging3Button = New System.Windows.Forms.Button
        Me.KdPercBijmenging2Button = New System.Windows.Forms.Button
        Me.KdPercBijmenging1Button = New System.Windows.Forms.Button
        Me.EleventhTextBox = New System.Windows.Forms.TextBox
        Me.Perc6TextBox = New System.Windows.Forms.TextBox
        Me.Perc5TextBox = New System.Windows.Forms.TextBox
        Me.Perc4TextBox = New System.Windows.Forms.TextBox
        Me.Perc3TextBox = New System.Windows.Forms.TextBox
        Me.Perc2TextBox = New System.Windows.Forms.TextBox
        Me.TenthTextBox = New System.Windows.Forms.TextBox
        Me.EighthTextBox = New System.Windows.Forms.TextBox
        Me.ThirdComboBox = New System.Windows.Forms.ComboBox
        Me.SeventhTextBox = New System.Windows.Forms.TextBox
        Me.SecondComboBox = New System.Windows.Forms.ComboBox
        Me.FifthTextBox = New System.Windows.Forms.TextBox
        Me.FirstComboBox = New System.Windows.Forms.ComboBox
        Me.GetSixthTextBox = New System.Windows.Forms.TextBox
        Me.SecondTextBox = New System.Windows.Forms.TextBox
        Me.TwelfthLabel = New System.Windows.Forms.Label
        Me.NinthTextBox = New System.Windows.Forms.TextBox
        Me.ThirteenthLabel = New System.Windows.Forms.Label
        Me.TenthLabel = New System.Windows.Forms.Label
        Me.SixthTextBox = New System.Windows.Forms.TextBox
        Me.EleventhLabel = New System.Windows.Forms.Label
        Me.NinthLabel = New System.Windows.Forms.Label
        Me.FourthTextBox = New System.Windows.Forms.TextBox
        Me.FourthLabel = New System.Windows.Forms.Label
        Me.FifthLabel = New System.Windows.Forms.Label
        Me.SixthLabel = New System.Windows.Forms.Label
        Me.GetNineteenthLabel = New System.Windows.Forms.Label
        Me.SeventhLabel = New System.Windows.Forms.Label
        Me.GetTwentiethLabel = New System.Windows.Forms.Label
        Me.EighthLabel = New System.Windows.Forms.Label
        Me.GetThirdButton = New System.Windows.Forms.Button
        Me.ThirdTextBox = New System.Windows.Forms.TextBox
        Me.FirstLabel = New System.Windows.Forms.Label
        Me.SecondLabel = New System.Windows.Forms.Label
        Me.ThirdLabel = New System.Windows.Forms.Label
        Me.FourteenthLabel = New System.Windows.Forms.Label
        Me.SeventeenthLabel = New System.Windows.Forms.Label
        Me.FifteenthLabel = New System.Windows.Forms.Label
        Me.SixteenthLabel = New System.Windows.Forms.Label
        Me.EighteenthLabel = New System.Windows.Forms.Label
        Me.NineteenthLabel = New System.Windows.Forms.Label
        Me.TwentiethLabel = New System.Windows.Forms.Label
        Me.GetInputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.GetPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.GetFirstMenuItem)
        Me._mainMenu.MenuItems.Add(Me.GetSecondMenuItem)
        '
        'GetFirstMenuItem
        '
        Me.GetFirstMenuItem.Text = "Back"
        '
        'GetSecondMenuItem
        '
        Me.GetSecondMenuItem.MenuItems.Add(Me.ThirdMenuItem)
        Me.GetSecondMenuItem.MenuItems.Add(Me.FirstMenuItem)
        Me.GetSecondMenuItem.MenuItems.Add(Me.GetThirdMenuItem)
        Me.GetSecondMenuItem.Text = "Menu"
        '
        'ThirdMenuItem
        '
        Me.ThirdMenuItem.MenuItems.Add(Me.FourthMenuItem)
        Me.ThirdMenuItem.Text = "Transfer Data (Main Seq)"
        '
        'FourthMenuItem
        '
        Me.FourthMenuItem.Text = "Data Input"
        '
        'FirstMenuItem
        '
        Me.FirstMenuItem.MenuItems.Add(Me.FifthMenuItem)
        Me.FirstMenuItem.MenuItems.Add(Me.SecondMenuItem)
        Me.FirstMenuItem.Text = "Participant Master File"
        '
        'FifthMenuItem
        '
        Me.FifthMenuItem.Text = "Stat. Disp. / Txn. Dispatch"
        '
        'SecondMenuItem
        '
        Me.SecondMenuItem.Text = "Initiate D.C."
        '
        'GetThirdMenuItem
        '
        Me.GetThirdMenuItem.MenuItems.Add(Me.GetFourthMenuItem)
        Me.GetThirdMenuItem.Text = "Help"
        '
        'GetFourthMenuItem
        '
        Me.GetFourthMenuItem.Text = "About"
        '
        'GetFirstLabel
        '
        Me.GetFirstLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GetFirstLabel.Location = New System.Drawing.Point(4, 22)
        Me.GetFirstLabel.Name = "GetFirstLabel"
        Me.GetFirstLabel.Size = New System.Drawing.Size(215, 20)
        Me.GetFirstLabel.Text = "CURRENT TIME :"
        '
        'GetSecondLabel
        '
        Me.GetSecondLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GetSecondLabel.Location = New System.Drawing.Point(4, 183)
        Me.GetSecondLabel.Name = "GetSecondLabel"
        Me.GetSecondLabel.Size = New System.Drawing.Size(88, 20)
        Me.GetSecondLabel.Text = "UPPER ARM"
        '
        'GetThirdLabel
        '
        Me.GetThirdLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.GetThirdLabel.Location = New System.Drawing.Point(214, 39)
        Me.GetThirdLabel.Name = "GetThirdLabel"
        Me.GetThirdLabel.Size = New System.Drawing.Size(12, 20)
        Me.GetThirdLabel.Text = "Y"
        '
        'GetFirstTextBox
        '
        Me.GetFirstTextBox.Location = New System.Drawing.Point(165, 38)
        Me.GetFirstTextBox.MaxLength = 3
        Me.GetFirstTextBox.Multiline = True
        Me.GetFirstTextBox.Name = "GetFirstTextBox"
        Me.GetFirstTextBox.Size = New System.Drawing.Size(28, 20)
        Me.GetFirstTextBox.TabIndex = 2
        Me.GetFirstTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetFirstTextBox.WordWrap = False
        '
        'GetFourthLabel
        '
        Me.GetFourthLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.GetFourthLabel.Location = New System.Drawing.Point(214, 58)
        Me.GetFourthLabel.Name = "GetFourthLabel"
        Me.GetFourthLabel.Size = New System.Drawing.Size(12, 20)
        Me.GetFourthLabel.Text = "O"
        '
        'GetSecondTextBox
        '
        Me.GetSecondTextBox.Location = New System.Drawing.Point(165, 57)
        Me.GetSecondTextBox.MaxLength = 3
        Me.GetSecondTextBox.Multiline = True
        Me.GetSecondTextBox.Name = "GetSecondTextBox"
        Me.GetSecondTextBox.Size = New System.Drawing.Size(28, 20)
        Me.GetSecondTextBox.TabIndex = 5
        Me.GetSecondTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetSecondTextBox.WordWrap = False
        '
        'GetFifthLabel
        '
        Me.GetFifthLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.GetFifthLabel.Location = New System.Drawing.Point(214, 77)
        Me.GetFifthLabel.Name = "GetFifthLabel"
        Me.GetFifthLabel.Size = New System.Drawing.Size(12, 20)
        Me.GetFifthLabel.Text = "S"
        '
        'GetThirdTextBox
        '
        Me.GetThirdTextBox.Location = New System.Drawing.Point(165, 76)
        Me.GetThirdTextBox.MaxLength = 3
        Me.GetThirdTextBox.Multiline = True
        Me.GetThirdTextBox.Name = "GetThirdTextBox"
        Me.GetThirdTextBox.Size = New System.Drawing.Size(28, 20)
        Me.GetThirdTextBox.TabIndex = 9
        Me.GetThirdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetThirdTextBox.WordWrap = False
        '
        'GetSixthLabel
        '
        Me.GetSixthLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.GetSixthLabel.Location = New System.Drawing.Point(214, 96)
        Me.GetSixthLabel.Name = "GetSixthLabel"
        Me.GetSixthLabel.Size = New System.Drawing.Size(12, 20)
        Me.GetSixthLabel.Text = "T"
        '
        'GetFourthTextBox
        '
        Me.GetFourthTextBox.Location = New System.Drawing.Point(165, 95)
        Me.GetFourthTextBox.MaxLength = 3
        Me.GetFourthTextBox.Multiline = True
        Me.GetFourthTextBox.Name = "GetFourthTextBox"
        Me.GetFourthTextBox.Size = New System.Drawing.Size(28, 20)
        Me.GetFourthTextBox.TabIndex = 13
        Me.GetFourthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetFourthTextBox.WordWrap = False
        '
        'GetFirstCheckBox
        '
        Me.GetFirstCheckBox.Location = New System.Drawing.Point(4, 196)
        Me.GetFirstCheckBox.Name = "GetFirstCheckBox"
        Me.GetFirstCheckBox.Size = New System.Drawing.Size(24, 20)
        Me.GetFirstCheckBox.TabIndex = 27
        '
        'GetSeventhLabel
        '
        Me.GetSeventhLabel.Location = New System.Drawing.Point(26, 198)
        Me.GetSeventhLabel.Name = "GetSeventhLabel"
        Me.GetSeventhLabel.Size = New System.Drawing.Size(191, 20)
        Me.GetSeventhLabel.Text = "REST AFTER CLIMBING"
        '
        'GetEighthLabel
        '
        Me.GetEighthLabel.Location = New System.Drawing.Point(198, 216)
        Me.GetEighthLabel.Name = "GetEighthLabel"
        Me.GetEighthLabel.Size = New System.Drawing.Size(22, 20)
        Me.GetEighthLabel.Text = "N"
        '
        'GetNinthLabel
        '
        Me.GetNinthLabel.Location = New System.Drawing.Point(7, 217)
        Me.GetNinthLabel.Name = "GetNinthLabel"
        Me.GetNinthLabel.Size = New System.Drawing.Size(155, 20)
        Me.GetNinthLabel.Text = "FIRST TIME BP ?"
        '
        'GetFifthTextBox
        '
        Me.GetFifthTextBox.Location = New System.Drawing.Point(168, 214)
        Me.GetFifthTextBox.MaxLength = 3
        Me.GetFifthTextBox.Multiline = True
        Me.GetFifthTextBox.Name = "GetFifthTextBox"
        Me.GetFifthTextBox.Size = New System.Drawing.Size(28, 20)
        Me.GetFifthTextBox.TabIndex = 28
        Me.GetFifthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GetFifthTextBox.WordWrap = False
        '
        'GetFirstComboBox
        '
        Me.GetFirstComboBox.Location = New System.Drawing.Point(21, 76)
        Me.GetFirstComboBox.Name = "GetFirstComboBox"
        Me.GetFirstComboBox.Size = New System.Drawing.Size(125, 22)
        Me.GetFirstComboBox.TabIndex = 7
        '
        'GetSecondComboBox
        '
        Me.GetSecondComboBox.Location = New System.Drawing.Point(21, 95)
        Me.GetSecondComboBox.Name = "GetSecondComboBox"
        Me.GetSecondComboBox.Size = New System.Drawing.Size(125, 22)
        Me.GetSecondComboBox.TabIndex = 11
        '
        'GetTenthLabel
        '
        Me.GetTenthLabel.Location = New System.Drawing.Point(48, 5)
        Me.GetTenthLabel.Name = "GetTenthLabel"
        Me.GetTenthLabel.Size = New System.Drawing.Size(49, 16)
        Me.GetTenthLabel.Text = "criteria"
        '
        'GetEleventhLabel
        '
        Me.GetEleventhLabel.Location = New System.Drawing.Point(89, 5)
        Me.GetEleventhLabel.Name = "GetEleventhLabel"
        Me.GetEleventhLabel.Size = New System.Drawing.Size(135, 17)
        Me.GetEleventhLabel.Text = "criteria"
        '
        'GetTwelfthLabel
        '
        Me.GetTwelfthLabel.Location = New System.Drawing.Point(4, 5)
        Me.GetTwelfthLabel.Name = "GetTwelfthLabel"
        Me.GetTwelfthLabel.Size = New System.Drawing.Size(25, 16)
        Me.GetTwelfthLabel.Text = ""
        '
        'GetThirteenthLabel
        '
        Me.GetThirteenthLabel.Location = New System.Drawing.Point(25, 5)
        Me.GetThirteenthLabel.Name = "GetThirteenthLabel"
        Me.GetThirteenthLabel.Size = New System.Drawing.Size(25, 16)
        Me.GetThirteenthLabel.Text = ""
        '
        'GetFourteenthLabel
        '
        Me.GetFourteenthLabel.Location = New System.Drawing.Point(113, 311)
        Me.GetFourteenthLabel.Name = "GetFourteenthLabel"
        Me.GetFourteenthLabel.Size = New System.Drawing.Size(44, 21)
        Me.GetFourteenthLabel.Text = "UNKNOWN"
        '
        'GetFifteenthLabel
        '
        Me.GetFifteenthLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GetFifteenthLabel.Location = New System.Drawing.Point(4, 274)
        Me.GetFifteenthLabel.Name = "GetFifteenthLabel"
        Me.GetFifteenthLabel.Size = New System.Drawing.Size(157, 20)
        Me.GetFifteenthLabel.Text = "CHECK EKG COMPLETED"
        '
        'GetFirstButton
        '
        Me.GetFirstButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.GetFirstButton.Location = New System.Drawing.Point(7, 290)
        Me.GetFirstButton.Name = "GetFirstButton"
        Me.GetFirstButton.Size = New System.Drawing.Size(102, 17)
        Me.GetFirstButton.TabIndex = 31
        Me.GetFirstButton.Text = "WOMEN"
        '
        'GetSixteenthLabel
        '
        Me.GetSixteenthLabel.Location = New System.Drawing.Point(4, 311)
        Me.GetSixteenthLabel.Name = "GetSixteenthLabel"
        Me.GetSixteenthLabel.Size = New System.Drawing.Size(79, 21)
        Me.GetSixteenthLabel.Text = "STAND ALONE "
        '
        'GetThirdComboBox
        '
        Me.GetThirdComboBox.Location = New System.Drawing.Point(68, 309)
        Me.GetThirdComboBox.Name = "GetThirdComboBox"
        Me.GetThirdComboBox.Size = New System.Drawing.Size(42, 22)
        Me.GetThirdComboBox.TabIndex = 33
        '
        'GetSecondButton
        '
        Me.GetSecondButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.GetSecondButton.Location = New System.Drawing.Point(117, 290)
        Me.GetSecondButton.Name = "GetSecondButton"
        Me.GetSecondButton.Size = New System.Drawing.Size(102, 17)
        Me.GetSecondButton.TabIndex = 32
        Me.GetSecondButton.Text = "MEN"
        '
        'GetSeventeenthLabel
        '
        Me.GetSeventeenthLabel.Location = New System.Drawing.Point(153, 311)
        Me.GetSeventeenthLabel.Name = "GetSeventeenthLabel"
        Me.GetSeventeenthLabel.Size = New System.Drawing.Size(70, 21)
        Me.GetSeventeenthLabel.Text = "MALE STRESS"
        '
        'GetEighteenthLabel
        '
        Me.GetEighteenthLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GetEighteenthLabel.Location = New System.Drawing.Point(4, 256)
        Me.GetEighteenthLabel.Name = "GetEighteenthLabel"
        Me.GetEighteenthLabel.Size = New System.Drawing.Size(115, 20)
        Me.GetEighteenthLabel.Text = ""
        '
        'GetPanel
        '
        Me.GetPanel.AutoScroll = True
        Me.GetPanel.Controls.Add(Me.KdPercBijmenging7Button)
        Me.GetPanel.Controls.Add(Me.KdPercBijmenging6Button)
        Me.GetPanel.Controls.Add(Me.KdPercBijmenging5Button)
        Me.GetPanel.Controls.Add(Me.KdPercBijmenging4Button)
        Me.GetPanel.Controls.Add(Me.KdPercBijmenging3Button)
        Me.GetPanel.Controls.Add(Me.KdPercBijmenging2Button)
        Me.GetPanel.Controls.Add(Me.KdPercBijmenging1Button)
        Me.GetPanel.Controls.Add(Me.EleventhTextBox)
        Me.GetPanel.Controls.Add(Me.Perc6TextBox)
        Me.GetPanel.Controls.Add(Me.Perc5TextBox)
        Me.GetPanel.Controls.Add(Me.Perc4TextBox)
        Me.GetPanel.Controls.Add(Me.Perc3TextBox)
        Me.GetPanel.Controls.Add(Me.Perc2TextBox)
        Me.GetPanel.Controls.Add(Me.TenthTextBox)
        Me.GetPanel.Controls.Add(Me.EighthTextBox)
        Me.GetPanel.Controls.Add(Me.ThirdComboBox)
        Me.GetPanel.Controls.Add(Me.SeventhTextBox)
        Me.GetPanel.Controls.Add(Me.SecondComboBox)
        Me.GetPanel.Controls.Add(Me.FifthTextBox)
        Me.GetPanel.Controls.Add(Me.FirstComboBox)
        Me.GetPanel.Controls.Add(Me.GetSixthTextBox)
        Me.GetPanel.Controls.Add(Me.SecondTextBox)
        Me.GetPanel.Controls.Add(Me.GetSecondComboBox)
        Me.GetPanel.Controls.Add(Me.GetFirstComboBox)
        Me.GetPanel.Controls.Add(Me.TwelfthLabel)
        Me.GetPanel.Controls.Add(Me.NinthTextBox)
        Me.GetPanel.Controls.Add(Me.ThirteenthLabel)
        Me.GetPanel.Controls.Add(Me.TenthLabel)
        Me.GetPanel.Controls.Add(Me.SixthTextBox)
        Me.GetPanel.Controls.Add(Me.EleventhLabel)
        Me.GetPanel.Controls.Add(Me.NinthLabel)
        Me.GetPanel.Controls.Add(Me.FourthTextBox)
        Me.GetPanel.Controls.Add(Me.FourthLabel)
        Me.GetPanel.Controls.Add(Me.FifthLabel)
        Me.GetPanel.Controls.Add(Me.SixthLabel)
        Me.GetPanel.Controls.Add(Me.GetNineteenthLabel)
        Me.GetPanel.Controls.Add(Me.SeventhLabel)
        Me.GetPanel.Controls.Add(Me.GetTwentiethLabel)
        Me.GetPanel.Controls.Add(Me.EighthLabel)
        Me.GetPanel.Controls.Add(Me.GetThirdButton)
        Me.GetPanel.Controls.Add(Me.ThirdTextBox)
        Me.GetPanel.Controls.Add(Me.FirstLabel)
        Me.GetPanel.Controls.Add(Me.GetEighteenthLabel)
        Me.GetPanel.Controls.Add(Me.GetSeventeenthLabel)
        Me.GetPanel.Controls.Add(Me.GetSecondButton)
        Me.GetPanel.Controls.Add(Me.GetThirdComboBox)
        Me.GetPanel.Controls.Add(Me.GetSixteenthLabel)
        Me.GetPanel.Controls.Add(Me.GetFirstButton)
        Me.GetPanel.Controls.Add(Me.GetFifteenthLabel)
        Me.GetPanel.Controls.Add(Me.GetFourteenthLabel)
        Me.GetPanel.Controls.Add(Me.GetEleventhLabel)
        Me.GetPanel.Controls.Add(Me.GetTenthLabel)
        Me.GetPanel.Controls.Add(Me.GetFifthTextBox)
        Me.GetPanel.Controls.Add(Me.GetNinthLabel)
        Me.GetPanel.Controls.Add(Me.GetEighthLabel)
        Me.GetPanel.Controls.Add(Me.GetSeventhLabel)
        Me.GetPanel.Controls.Add(Me.GetFirstCheckBox)
        Me.GetPanel.Controls.Add(Me.GetFourthTextBox)
        Me.GetPanel.Controls.Add(Me.GetSixthLabel)
        Me.GetPanel.Controls.Add(Me.GetThirdTextBox)
        Me.GetPanel.Controls.Add(Me.GetFifthLabel)
        Me.GetPanel.Controls.Add(Me.GetSecondTextBox)
        Me.GetPanel.Controls.Add(Me.GetFourthLabel)
        Me.GetPanel.Controls.Add(Me.GetFirstTextBox)
        Me.GetPanel.Controls.Add(Me.GetSecondLabel)
        Me.GetPanel.Controls.Add(Me.GetFirstLabel)
        Me.GetPanel.Controls.Add(Me.GetThirteenthLabel)
        Me.GetPanel.Controls.Add(Me.GetTwelfthLabel)
        Me.GetPanel.Controls.Add(Me.SecondLabel)
        Me.GetPanel.Controls.Add(Me.ThirdLabel)
        Me.GetPanel.Controls.Add(Me.FourteenthLabel)
        Me.GetPanel.Controls.Add(Me.SeventeenthLabel)
        Me.GetPanel.Controls.Add(Me.FifteenthLabel)
        Me.GetPanel.Controls.Add(Me.SixteenthLabel)
        Me.GetPanel.Controls.Add(Me.EighteenthLabel)
        Me.GetPanel.Controls.Add(Me.NineteenthLabel)
        Me.GetPanel.Controls.Add(Me.TwentiethLabel)
        Me.GetPanel.Controls.Add(Me.GetThirdLabel)
        Me.GetPanel.Location = New System.Drawing.Point(0, 0)
        Me.GetPanel.Name = "GetPanel"
        Me.GetPanel.Size = New System.Drawing.Size(240, 268)
        '
        'KdPercBijmenging7Button
        '
        Me.KdPercBijmenging7Button.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.KdPercBijmenging7Button.Location = New System.Drawing.Point(152, 152)
        Me.KdPercBijmenging7Button.Name = "KdPercBijmenging7Button"
        Me.KdPercBijmenging7Button.Size = New System.Drawing.Size(14, 20)
        Me.KdPercBijmenging7Button.TabIndex = 24
        Me.KdPercBijmenging7Button.Text = "!"
        '
        'KdPercBijmenging6Button
        '
        Me.KdPercBijmenging6Button.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.KdPercBijmenging6Button.Location = New System.Drawing.Point(152, 133)
        Me.KdPercBijmenging6Button.Name = "KdPercBijmenging6Button"
        Me.KdPercBijmenging6Button.Size = New System.Drawing.Size(14, 20)
        Me.KdPercBijmenging6Button.TabIndex = 20
        Me.KdPercBijmenging6Button.Text = "!"
        '
        'KdPercBijmenging5Button
        '
        Me.KdPercBijmenging5Button.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.KdPercBijmenging5Button.Location = New System.Drawing.Point(152, 114)
        Me.KdPercBijmenging5Button.Name = "KdPercBijmenging5Button"
        Me.KdPercBijmenging5Button.Size = New System.Drawing.Size(14, 20)
        Me.KdPercBijmenging5Button.TabIndex = 16
        Me.KdPercBijmenging5Button.Text = "!"
        '
        'KdPercBijmenging4Button
        '
        Me.KdPercBijmenging4Button.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.KdPercBijmenging4Button.Location = New System.Drawing.Point(152, 95)
        Me.KdPercBijmenging4Button.Name = "KdPercBijmenging4Button"
        Me.KdPercBijmenging4Button.Size = New System.Drawing.Size(14, 20)
        Me.KdPercBijmenging4Button.TabIndex = 12
        Me.KdPercBijmenging4Button.Text = "!"
        '
        'KdPercBijmenging3Button
        '
        Me.KdPercBijmenging3Button.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.KdPercBijmenging3Button.Location = New System.Drawing.Point(152, 76)
        Me.KdPercBijmenging3Button.Name = "KdPercBijmenging3Button"
        Me.KdPercBijmenging3Button.Size = New System.Drawing.Size(14, 20)
        Me.KdPercBijmenging3Button.TabIndex = 8
        Me.KdPercBijmenging3Button.Text = "!"
        '
        'KdPercBijmenging2Button
        '
        Me.KdPercBijmenging2Button.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.KdPercBijmenging2Button.Location = New System.Drawing.Point(152, 57)
        Me.KdPercBijmenging2Button.Name = "KdPercBijmenging2Button"
        Me.KdPercBijmenging2Button.Size = New System.Drawing.Size(14, 20)
        Me.KdPercBijmenging2Button.TabIndex = 4
        Me.KdPercBijmenging2Button.Text = "!"
        '
        'KdPercBijmenging1Button
        '
        Me.KdPercBijmenging1Button.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.KdPercBijmenging1Button.Location = New System.Drawing.Point(152, 38)
        Me.KdPercBijmenging1Button.Name = "KdPercBijmenging1Button"
        Me.KdPercBijmenging1Button.Size = New System.Drawing.Size(14, 20)
        Me.KdPercBijmenging1Button.TabIndex = 1
        Me.KdPercBijmenging1Button.Text = "!"
        '
        'EleventhTextBox
        '
        Me.EleventhTextBox.Location = New System.Drawing.Point(197, 152)
        Me.EleventhTextBox.MaxLength = 1
        Me.EleventhTextBox.Multiline = True
        Me.EleventhTextBox.Name = "EleventhTextBox"
        Me.EleventhTextBox.Size = New System.Drawing.Size(17, 20)
        Me.EleventhTextBox.TabIndex = 26
        Me.EleventhTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EleventhTextBox.WordWrap = False
        '
        'Perc6TextBox
        '
        Me.Perc6TextBox.Location = New System.Drawing.Point(197, 133)
        Me.Perc6TextBox.MaxLength = 1
        Me.Perc6TextBox.Multiline = True
        Me.Perc6TextBox.Name = "Perc6TextBox"
        Me.Perc6TextBox.Size = New System.Drawing.Size(17, 20)
        Me.Perc6TextBox.TabIndex = 22
        Me.Perc6TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Perc6TextBox.WordWrap = False
        '
        'Perc5TextBox
        '
        Me.Perc5TextBox.Location = New System.Drawing.Point(197, 114)
        Me.Perc5TextBox.MaxLength = 1
        Me.Perc5TextBox.Multiline = True
        Me.Perc5TextBox.Name = "Perc5TextBox"
        Me.Perc5TextBox.Size = New System.Drawing.Size(17, 20)
        Me.Perc5TextBox.TabIndex = 18
        Me.Perc5TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Perc5TextBox.WordWrap = False
        '
        'Perc4TextBox
        '
        Me.Perc4TextBox.Location = New System.Drawing.Point(197, 95)
        Me.Perc4TextBox.MaxLength = 1
        Me.Perc4TextBox.Multiline = True
        Me.Perc4TextBox.Name = "Perc4TextBox"
        Me.Perc4TextBox.Size = New System.Drawing.Size(17, 20)
        Me.Perc4TextBox.TabIndex = 14
        Me.Perc4TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Perc4TextBox.WordWrap = False
        '
        'Perc3TextBox
        '
        Me.Perc3TextBox.Location = New System.Drawing.Point(197, 76)
        Me.Perc3TextBox.MaxLength = 1
        Me.Perc3TextBox.Multiline = True
        Me.Perc3TextBox.Name = "Perc3TextBox"
        Me.Perc3TextBox.Size = New System.Drawing.Size(17, 20)
        Me.Perc3TextBox.TabIndex = 10
        Me.Perc3TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Perc3TextBox.WordWrap = False
        '
        'Perc2TextBox
        '
        Me.Perc2TextBox.Location = New System.Drawing.Point(197, 57)
        Me.Perc2TextBox.MaxLength = 1
        Me.Perc2TextBox.Multiline = True
        Me.Perc2TextBox.Name = "Perc2TextBox"
        Me.Perc2TextBox.Size = New System.Drawing.Size(17, 20)
        Me.Perc2TextBox.TabIndex = 6
        Me.Perc2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Perc2TextBox.WordWrap = False
        '
        'TenthTextBox
        '
        Me.TenthTextBox.Location = New System.Drawing.Point(197, 38)
        Me.TenthTextBox.MaxLength = 1
        Me.TenthTextBox.Multiline = True
        Me.TenthTextBox.Name = "TenthTextBox"
        Me.TenthTextBox.Size = New System.Drawing.Size(17, 20)
        Me.TenthTextBox.TabIndex = 3
        Me.TenthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TenthTextBox.WordWrap = False
        '
        'EighthTextBox
        '
        Me.EighthTextBox.Location = New System.Drawing.Point(21, 152)
        Me.EighthTextBox.MaxLength = 100
        Me.EighthTextBox.Name = "EighthTextBox"
        Me.EighthTextBox.Size = New System.Drawing.Size(125, 21)
        Me.EighthTextBox.TabIndex = 1005
        Me.EighthTextBox.Visible = False
        '
        'ThirdComboBox
        '
        Me.ThirdComboBox.Location = New System.Drawing.Point(21, 152)
        Me.ThirdComboBox.Name = "ThirdComboBox"
        Me.ThirdComboBox.Size = New System.Drawing.Size(125, 22)
        Me.ThirdComboBox.TabIndex = 23
        '
        'SeventhTextBox
        '
        Me.SeventhTextBox.Location = New System.Drawing.Point(21, 133)
        Me.SeventhTextBox.MaxLength = 100
        Me.SeventhTextBox.Name = "SeventhTextBox"
        Me.SeventhTextBox.Size = New System.Drawing.Size(125, 21)
        Me.SeventhTextBox.TabIndex = 1004
        Me.SeventhTextBox.Visible = False
        '
        'SecondComboBox
        '
        Me.SecondComboBox.Location = New System.Drawing.Point(21, 133)
        Me.SecondComboBox.Name = "SecondComboBox"
        Me.SecondComboBox.Size = New System.Drawing.Size(125, 22)
        Me.SecondComboBox.TabIndex = 19
        '
        'FifthTextBox
        '
        Me.FifthTextBox.Location = New System.Drawing.Point(21, 114)
        Me.FifthTextBox.MaxLength = 100
        Me.FifthTextBox.Name = "FifthTextBox"
        Me.FifthTextBox.Size = New System.Drawing.Size(125, 21)
        Me.FifthTextBox.TabIndex = 1003
        Me.FifthTextBox.Visible = False
        '
        'FirstComboBox
        '
        Me.FirstComboBox.Location = New System.Drawing.Point(21, 114)
        Me.FirstComboBox.Name = "FirstComboBox"
        Me.FirstComboBox.Size = New System.Drawing.Size(125, 22)
        Me.FirstComboBox.TabIndex = 15
        '
        'GetSixthTextBox
        '
        Me.GetSixthTextBox.Location = New System.Drawing.Point(21, 95)
        Me.GetSixthTextBox.MaxLength = 100
        Me.GetSixthTextBox.Name = "GetSixthTextBox"
        Me.GetSixthTextBox.Size = New System.Drawing.Size(125, 21)
        Me.GetSixthTextBox.TabIndex = 1002
        Me.GetSixthTextBox.Visible = False
        '
        'SecondTextBox
        '
        Me.SecondTextBox.Location = New System.Drawing.Point(21, 76)
        Me.SecondTextBox.MaxLength = 100
        Me.SecondTextBox.Name = "SecondTextBox"
        Me.SecondTextBox.Size = New System.Drawing.Size(125, 21)
        Me.SecondTextBox.TabIndex = 1000
        Me.SecondTextBox.Visible = False
        '
        'TwelfthLabel
        '
        Me.TwelfthLabel.Location = New System.Drawing.Point(4, 156)
        Me.TwelfthLabel.Name = "TwelfthLabel"
        Me.TwelfthLabel.Size = New System.Drawing.Size(20, 20)
        Me.TwelfthLabel.Text = "P"
        '
        'NinthTextBox
        '
        Me.NinthTextBox.Location = New System.Drawing.Point(165, 152)
        Me.NinthTextBox.MaxLength = 3
        Me.NinthTextBox.Multiline = True
        Me.NinthTextBox.Name = "NinthTextBox"
        Me.NinthTextBox.Size = New System.Drawing.Size(28, 20)
        Me.NinthTextBox.TabIndex = 25
        Me.NinthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NinthTextBox.WordWrap = False
        '
        'ThirteenthLabel
        '
        Me.ThirteenthLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ThirteenthLabel.Location = New System.Drawing.Point(214, 155)
        Me.ThirteenthLabel.Name = "ThirteenthLabel"
        Me.ThirteenthLabel.Size = New System.Drawing.Size(12, 20)
        Me.ThirteenthLabel.Text = "S"
        '
        'TenthLabel
        '
        Me.TenthLabel.Location = New System.Drawing.Point(4, 136)
        Me.TenthLabel.Name = "TenthLabel"
        Me.TenthLabel.Size = New System.Drawing.Size(20, 20)
        Me.TenthLabel.Text = "U"
        '
        'SixthTextBox
        '
        Me.SixthTextBox.Location = New System.Drawing.Point(165, 133)
        Me.SixthTextBox.MaxLength = 3
        Me.SixthTextBox.Multiline = True
        Me.SixthTextBox.Name = "SixthTextBox"
        Me.SixthTextBox.Size = New System.Drawing.Size(28, 20)
        Me.SixthTextBox.TabIndex = 21
        Me.SixthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SixthTextBox.WordWrap = False
        '
        'EleventhLabel
        '
        Me.EleventhLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.EleventhLabel.Location = New System.Drawing.Point(214, 135)
        Me.EleventhLabel.Name = "EleventhLabel"
        Me.EleventhLabel.Size = New System.Drawing.Size(12, 20)
        Me.EleventhLabel.Text = "O"
        '
        'NinthLabel
        '
        Me.NinthLabel.Location = New System.Drawing.Point(4, 116)
        Me.NinthLabel.Name = "NinthLabel"
        Me.NinthLabel.Size = New System.Drawing.Size(20, 20)
        Me.NinthLabel.Text = "T"
        '
        'FourthTextBox
        '
        Me.FourthTextBox.Location = New System.Drawing.Point(165, 114)
        Me.FourthTextBox.MaxLength = 3
        Me.FourthTextBox.Multiline = True
        Me.FourthTextBox.Name = "FourthTextBox"
        Me.FourthTextBox.Size = New System.Drawing.Size(28, 20)
        Me.FourthTextBox.TabIndex = 17
        Me.FourthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FourthTextBox.WordWrap = False
        '
        'FourthLabel
        '
        Me.FourthLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FourthLabel.Location = New System.Drawing.Point(214, 115)
        Me.FourthLabel.Name = "FourthLabel"
        Me.FourthLabel.Size = New System.Drawing.Size(12, 20)
        Me.FourthLabel.Text = "O"
        '
        'FifthLabel
        '
        Me.FifthLabel.Location = New System.Drawing.Point(4, 96)
        Me.FifthLabel.Name = "FifthLabel"
        Me.FifthLabel.Size = New System.Drawing.Size(20, 20)
        Me.FifthLabel.Text = "T"
        '
        'SixthLabel
        '
        Me.SixthLabel.Location = New System.Drawing.Point(4, 77)
        Me.SixthLabel.Name = "SixthLabel"
        Me.SixthLabel.Size = New System.Drawing.Size(20, 20)
        Me.SixthLabel.Text = ""
        '
        'GetNineteenthLabel
        '
        Me.GetNineteenthLabel.Location = New System.Drawing.Point(23, 58)
        Me.GetNineteenthLabel.Name = "GetNineteenthLabel"
        Me.GetNineteenthLabel.Size = New System.Drawing.Size(136, 16)
        Me.GetNineteenthLabel.Text = "current time II"
        '
        'SeventhLabel
        '
        Me.SeventhLabel.Location = New System.Drawing.Point(4, 58)
        Me.SeventhLabel.Name = "SeventhLabel"
        Me.SeventhLabel.Size = New System.Drawing.Size(20, 20)
        Me.SeventhLabel.Text = "H"
        '
        'GetTwentiethLabel
        '
        Me.GetTwentiethLabel.Location = New System.Drawing.Point(23, 39)
        Me.GetTwentiethLabel.Name = "GetTwentiethLabel"
        Me.GetTwentiethLabel.Size = New System.Drawing.Size(136, 16)
        Me.GetTwentiethLabel.Text = "current time I"
        '
        'EighthLabel
        '
        Me.EighthLabel.Location = New System.Drawing.Point(4, 39)
        Me.EighthLabel.Name = "EighthLabel"
        Me.EighthLabel.Size = New System.Drawing.Size(20, 20)
        Me.EighthLabel.Text = "*"
        '
        'GetThirdButton
        '
        Me.GetThirdButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.GetThirdButton.Location = New System.Drawing.Point(117, 256)
        Me.GetThirdButton.Name = "GetThirdButton"
        Me.GetThirdButton.Size = New System.Drawing.Size(102, 17)
        Me.GetThirdButton.TabIndex = 30
        Me.GetThirdButton.Text = "CURRENT "
        '
        'ThirdTextBox
        '
        Me.ThirdTextBox.Location = New System.Drawing.Point(168, 233)
        Me.ThirdTextBox.MaxLength = 3
        Me.ThirdTextBox.Multiline = True
        Me.ThirdTextBox.Name = "ThirdTextBox"
        Me.ThirdTextBox.Size = New System.Drawing.Size(28, 21)
        Me.ThirdTextBox.TabIndex = 29
        Me.ThirdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FirstLabel
        '
        Me.FirstLabel.Location = New System.Drawing.Point(198, 236)
        Me.FirstLabel.Name = "FirstLabel"
        Me.FirstLabel.Size = New System.Drawing.Size(14, 20)
        Me.FirstLabel.Text = "N"
        '
        'SecondLabel
        '
        Me.SecondLabel.Location = New System.Drawing.Point(6, 237)
        Me.SecondLabel.Name = "SecondLabel"
        Me.SecondLabel.Size = New System.Drawing.Size(148, 20)
        Me.SecondLabel.Text = "FIRST TIME WEIGHT ?"
        '
        'ThirdLabel
        '
        Me.ThirdLabel.Location = New System.Drawing.Point(118, 256)
        Me.ThirdLabel.Name = "ThirdLabel"
        Me.ThirdLabel.Size = New System.Drawing.Size(103, 18)
        Me.ThirdLabel.Text = ""
        '
        'FourteenthLabel
        '
        Me.FourteenthLabel.Location = New System.Drawing.Point(192, 40)
        Me.FourteenthLabel.Name = "FourteenthLabel"
        Me.FourteenthLabel.Size = New System.Drawing.Size(10, 20)
        Me.FourteenthLabel.Text = "!"
        '
        'SeventeenthLabel
        '
        Me.SeventeenthLabel.Location = New System.Drawing.Point(192, 59)
        Me.SeventeenthLabel.Name = "SeventeenthLabel"
        Me.SeventeenthLabel.Size = New System.Drawing.Size(10, 20)
        Me.SeventeenthLabel.Text = "!"
        '
        'FifteenthLabel
        '
        Me.FifteenthLabel.Location = New System.Drawing.Point(192, 78)
        Me.FifteenthLabel.Name = "FifteenthLabel"
        Me.FifteenthLabel.Size = New System.Drawing.Size(10, 20)
        Me.FifteenthLabel.Text = ""
        '
        'SixteenthLabel
        '
        Me.SixteenthLabel.Location = New System.Drawing.Point(192, 97)
        Me.SixteenthLabel.Name = "SixteenthLabel"
        Me.SixteenthLabel.Size = New System.Drawing.Size(10, 20)
        Me.SixteenthLabel.Text = ""
        '
        'EighteenthLabel
        '
        Me.EighteenthLabel.Location = New System.Drawing.Point(192, 116)
        Me.EighteenthLabel.Name = "EighteenthLabel"
        Me.EighteenthLabel.Size = New System.Drawing.Size(10, 20)
        Me.EighteenthLabel.Text = ""
        '
        'NineteenthLabel
        '
        Me.NineteenthLabel.Location = New System.Drawing.Point(192, 135)
        Me.NineteenthLabel.Name = "NineteenthLabel"
        Me.NineteenthLabel.Size = New System.Drawing.Size(10, 20)
        Me.NineteenthLabel.Text = ""
        '
        'TwentiethLabel
        '
        Me.TwentiethLabel.Location = New System.Drawing.Point(192, 154)
        Me.TwentiethLabel.Name = "TwentiethLabel"
        Me.TwentiethLabel.Size = New System.Drawing.Size(10, 20)
        Me.TwentiethLabel.Text = "!"
        '
        'SmartFieldForm6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.GetPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "SmartFieldForm6"
        Me.Text = ""
        Me.GetPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
