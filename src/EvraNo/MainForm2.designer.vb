Namespace EvraNo
Partial Class MainForm2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._mainMenu = New System.Windows.Forms.MainMenu
        Me.FileMenuItem = New System.Windows.Forms.MenuItem
        Me.NewDataFileMenuItem = New System.Windows.Forms.MenuItem
        Me.OpenDataFileMenuItem = New System.Windows.Forms.MenuItem
        Me.CloseMenuItem = New System.Windows.Forms.MenuItem
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem
        Me.SaveAsMenuItem = New System.Windows.Forms.MenuItem
        Me.cmdVerzendenPerEmail = New System.Windows.Forms.MenuItem
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem
        Me.ProjectDataMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.EditProjectMenuItem = New System.Windows.Forms.MenuItem
        Me.NewProjectMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.AddSamplerMenuItem = New System.Windows.Forms.MenuItem
        Me.EditSamplersMenuItem = New System.Windows.Forms.MenuItem
        Me.ChooseSamplersMenuItem = New System.Windows.Forms.MenuItem
        Me.MainPanel = New System.Windows.Forms.Panel
        Me.MainTabControl = New System.Windows.Forms.TabControl
        Me.FirstTabPage = New System.Windows.Forms.TabPage
        Me.HeaderPanel = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.ActionButton = New System.Windows.Forms.Button
        Me.FirstLabel = New System.Windows.Forms.Label
        Me.SecondLabel = New System.Windows.Forms.Label
        Me.FieldWorkOfficeLabel = New System.Windows.Forms.Label
        Me.ProjectNumberLabel = New System.Windows.Forms.Label
        Me.SixthLabel = New System.Windows.Forms.Label
        Me.SeventhLabel = New System.Windows.Forms.Label
        Me.EighthLabel = New System.Windows.Forms.Label
        Me.NinthLabel = New System.Windows.Forms.Label
        Me.TenthLabel = New System.Windows.Forms.Label
        Me.EleventhLabel = New System.Windows.Forms.Label
        Me.TwelfthLabel = New System.Windows.Forms.Label
        Me.ThirteenthLabel = New System.Windows.Forms.Label
        Me.SelectionComboBox = New System.Windows.Forms.ComboBox
        Me.FileNameLabel = New System.Windows.Forms.Label
        Me.ThirdTabPage = New System.Windows.Forms.TabPage
        Me.FooterPanel = New System.Windows.Forms.Panel
        Me.lblOpdrachtgeverProjectNummer = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.DataRxLabel = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.ProjectLeaderMobileLabel = New System.Windows.Forms.Label
        Me.FifteenthLabel = New System.Windows.Forms.Label
        Me.ProjectLeaderLabel = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.GprsValueLabel1 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.GprsValueLabel2 = New System.Windows.Forms.Label
        Me.GprsValueLabel3 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblOpdrachtgever1 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.SecondTabPage = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.MainPanel.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.FirstTabPage.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.ThirdTabPage.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SecondTabPage.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '_mainMenu
        Me._mainMenu.MenuItems.Add(Me.FileMenuItem)
        Me._mainMenu.MenuItems.Add(Me.ProjectDataMenuItem)
        'FileMenuItem
        Me.FileMenuItem.MenuItems.Add(Me.NewDataFileMenuItem)
        Me.FileMenuItem.MenuItems.Add(Me.OpenDataFileMenuItem)
        Me.FileMenuItem.MenuItems.Add(Me.CloseMenuItem)
        Me.FileMenuItem.MenuItems.Add(Me.SaveMenuItem)
        Me.FileMenuItem.MenuItems.Add(Me.SaveAsMenuItem)
        Me.FileMenuItem.MenuItems.Add(Me.cmdVerzendenPerEmail)
        Me.FileMenuItem.MenuItems.Add(Me.ExitMenuItem)
        Me.FileMenuItem.Text = "Menu"
        'NewDataFileMenuItem
        Me.NewDataFileMenuItem.Text = "Display"
        'OpenDataFileMenuItem
        Me.OpenDataFileMenuItem.Text = "About"
        'CloseMenuItem
        Me.CloseMenuItem.Text = "End Program"
        'SaveMenuItem
        Me.SaveMenuItem.Text = "Screen Change"
        'SaveAsMenuItem
        Me.SaveAsMenuItem.Text = "Send Data"
        'cmdVerzendenPerEmail
        Me.cmdVerzendenPerEmail.Text = ""
        'ExitMenuItem
        Me.ExitMenuItem.Text = ""
        'ProjectDataMenuItem
        Me.ProjectDataMenuItem.MenuItems.Add(Me.MenuItem1)
        Me.ProjectDataMenuItem.MenuItems.Add(Me.MenuItem2)
        Me.ProjectDataMenuItem.Text = "Setting"
        'MenuItem1
        Me.MenuItem1.MenuItems.Add(Me.EditProjectMenuItem)
        Me.MenuItem1.MenuItems.Add(Me.NewProjectMenuItem)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem1.Text = "GPS"
        'EditProjectMenuItem
        Me.EditProjectMenuItem.Text = "GPS ON"
        'NewProjectMenuItem
        Me.NewProjectMenuItem.Text = "GPS OFF"
        'MenuItem3
        Me.MenuItem3.Text = "Sattelit"
        'MenuItem2
        Me.MenuItem2.MenuItems.Add(Me.AddSamplerMenuItem)
        Me.MenuItem2.MenuItems.Add(Me.EditSamplersMenuItem)
        Me.MenuItem2.MenuItems.Add(Me.ChooseSamplersMenuItem)
        Me.MenuItem2.Text = "Runn. Time"
        'AddSamplerMenuItem
        Me.AddSamplerMenuItem.Text = "Minimum"
        'EditSamplersMenuItem
        Me.EditSamplersMenuItem.Text = "Maximal"
        'ChooseSamplersMenuItem
        Me.ChooseSamplersMenuItem.Text = "Medium"
        'MainPanel
        Me.MainPanel.Controls.Add(Me.MainTabControl)
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "pnl1"
        Me.MainPanel.Size = New System.Drawing.Size(240, 268)
        'MainTabControl
        Me.MainTabControl.Controls.Add(Me.FirstTabPage)
        Me.MainTabControl.Controls.Add(Me.ThirdTabPage)
        Me.MainTabControl.Controls.Add(Me.TabPage1)
        Me.MainTabControl.Controls.Add(Me.SecondTabPage)
        Me.MainTabControl.Location = New System.Drawing.Point(0, 0)
        Me.MainTabControl.Name = "tc"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(240, 268)
        Me.MainTabControl.TabIndex = 3
        'FirstTabPage
        Me.FirstTabPage.Controls.Add(Me.HeaderPanel)
        Me.FirstTabPage.Location = New System.Drawing.Point(0, 0)
        Me.FirstTabPage.Name = "tp1"
        Me.FirstTabPage.Size = New System.Drawing.Size(240, 245)
        Me.FirstTabPage.Text = "Setting"
        'HeaderPanel
        Me.HeaderPanel.Controls.Add(Me.Button1)
        Me.HeaderPanel.Controls.Add(Me.Label30)
        Me.HeaderPanel.Controls.Add(Me.Label31)
        Me.HeaderPanel.Controls.Add(Me.Label32)
        Me.HeaderPanel.Controls.Add(Me.Label33)
        Me.HeaderPanel.Controls.Add(Me.ActionButton)
        Me.HeaderPanel.Controls.Add(Me.FirstLabel)
        Me.HeaderPanel.Controls.Add(Me.SecondLabel)
        Me.HeaderPanel.Controls.Add(Me.FieldWorkOfficeLabel)
        Me.HeaderPanel.Controls.Add(Me.ProjectNumberLabel)
        Me.HeaderPanel.Controls.Add(Me.SixthLabel)
        Me.HeaderPanel.Controls.Add(Me.SeventhLabel)
        Me.HeaderPanel.Controls.Add(Me.EighthLabel)
        Me.HeaderPanel.Controls.Add(Me.NinthLabel)
        Me.HeaderPanel.Controls.Add(Me.TenthLabel)
        Me.HeaderPanel.Controls.Add(Me.EleventhLabel)
        Me.HeaderPanel.Controls.Add(Me.TwelfthLabel)
        Me.HeaderPanel.Controls.Add(Me.ThirteenthLabel)
        Me.HeaderPanel.Controls.Add(Me.SelectionComboBox)
        Me.HeaderPanel.Controls.Add(Me.FileNameLabel)
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = "pnl3"
        Me.HeaderPanel.Size = New System.Drawing.Size(240, 245)
        'Button1
        Me.Button1.Location = New System.Drawing.Point(224, 84)
        Me.Button1.Name = "btnstartstop"
        Me.Button1.Size = New System.Drawing.Size(14, 20)
        Me.Button1.TabIndex = 1014
        Me.Button1.Text = "|<"
        Me.Button1.Visible = False
        'Label30
        Me.Label30.Location = New System.Drawing.Point(107, 106)
        Me.Label30.Name = "lblfil1"
        Me.Label30.Size = New System.Drawing.Size(115, 16)
        'Label31
        Me.Label31.Location = New System.Drawing.Point(3, 106)
        Me.Label31.Name = "lblfil3"
        Me.Label31.Size = New System.Drawing.Size(97, 20)
        Me.Label31.Text = "Hardware :"
        'Label32
        Me.Label32.Location = New System.Drawing.Point(107, 86)
        Me.Label32.Name = "lblfil5"
        Me.Label32.Size = New System.Drawing.Size(115, 16)
        'Label33
        Me.Label33.Location = New System.Drawing.Point(3, 86)
        Me.Label33.Name = "lblfil7"
        Me.Label33.Size = New System.Drawing.Size(97, 20)
        Me.Label33.Text = "Free Memory :"
        'ActionButton
        Me.ActionButton.Location = New System.Drawing.Point(100, 223)
        Me.ActionButton.Name = "btngetdata"
        Me.ActionButton.Size = New System.Drawing.Size(134, 20)
        Me.ActionButton.TabIndex = 2
        Me.ActionButton.Text = "Start GPS"
        'FirstLabel
        Me.FirstLabel.Location = New System.Drawing.Point(74, 200)
        Me.FirstLabel.Name = "lablis1"
        Me.FirstLabel.Size = New System.Drawing.Size(160, 16)
        Me.FirstLabel.Text = "1"
        'SecondLabel
        Me.SecondLabel.Location = New System.Drawing.Point(74, 180)
        Me.SecondLabel.Name = "labinf1"
        Me.SecondLabel.Size = New System.Drawing.Size(160, 16)
        Me.SecondLabel.Text = "1"
        'FieldWorkOfficeLabel
        Me.FieldWorkOfficeLabel.Location = New System.Drawing.Point(107, 133)
        Me.FieldWorkOfficeLabel.Name = "labinf3"
        Me.FieldWorkOfficeLabel.Size = New System.Drawing.Size(126, 16)
        Me.FieldWorkOfficeLabel.Text = "1"
        'ProjectNumberLabel
        Me.ProjectNumberLabel.Location = New System.Drawing.Point(106, 66)
        Me.ProjectNumberLabel.Name = "labinf5"
        Me.ProjectNumberLabel.Size = New System.Drawing.Size(126, 20)
        'SixthLabel
        Me.SixthLabel.Location = New System.Drawing.Point(3, 200)
        Me.SixthLabel.Name = "labinf7"
        Me.SixthLabel.Size = New System.Drawing.Size(97, 20)
        Me.SixthLabel.Text = "Lis. HP. No. :"
        'SeventhLabel
        Me.SeventhLabel.Location = New System.Drawing.Point(3, 180)
        Me.SeventhLabel.Name = "labinf9"
        Me.SeventhLabel.Size = New System.Drawing.Size(72, 20)
        Me.SeventhLabel.Text = "CDMA No. :"
        'EighthLabel
        Me.EighthLabel.Location = New System.Drawing.Point(3, 160)
        Me.EighthLabel.Name = "labinf11"
        Me.EighthLabel.Size = New System.Drawing.Size(230, 20)
        Me.EighthLabel.Text = "Device Information :"
        'NinthLabel
        Me.NinthLabel.Location = New System.Drawing.Point(3, 133)
        Me.NinthLabel.Name = "labinf13"
        Me.NinthLabel.Size = New System.Drawing.Size(97, 20)
        Me.NinthLabel.Text = "IMEI :"
        'TenthLabel
        Me.TenthLabel.Location = New System.Drawing.Point(3, 66)
        Me.TenthLabel.Name = "Label8"
        Me.TenthLabel.Size = New System.Drawing.Size(97, 20)
        Me.TenthLabel.Text = "Used Memory :"
        'EleventhLabel
        Me.EleventhLabel.Location = New System.Drawing.Point(3, 46)
        Me.EleventhLabel.Name = "Label9"
        Me.EleventhLabel.Size = New System.Drawing.Size(97, 20)
        Me.EleventhLabel.Text = "COM Port :"
        'TwelfthLabel
        Me.TwelfthLabel.Location = New System.Drawing.Point(3, 26)
        Me.TwelfthLabel.Name = "Label10"
        Me.TwelfthLabel.Size = New System.Drawing.Size(97, 20)
        Me.TwelfthLabel.Text = "Serial Number :"
        'ThirteenthLabel
        Me.ThirteenthLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ThirteenthLabel.Location = New System.Drawing.Point(3, 6)
        Me.ThirteenthLabel.Name = "Label11"
        Me.ThirteenthLabel.Size = New System.Drawing.Size(219, 20)
        Me.ThirteenthLabel.Text = "Device Information"
        'SelectionComboBox
        Me.SelectionComboBox.Location = New System.Drawing.Point(106, 43)
        Me.SelectionComboBox.Name = "cbocola2"
        Me.SelectionComboBox.Size = New System.Drawing.Size(98, 22)
        Me.SelectionComboBox.TabIndex = 1
        'FileNameLabel
        Me.FileNameLabel.Location = New System.Drawing.Point(107, 26)
        Me.FileNameLabel.Name = "Label12"
        Me.FileNameLabel.Size = New System.Drawing.Size(126, 16)
        'ThirdTabPage
        Me.ThirdTabPage.Controls.Add(Me.FooterPanel)
        Me.ThirdTabPage.Location = New System.Drawing.Point(0, 0)
        Me.ThirdTabPage.Name = "tp2"
        Me.ThirdTabPage.Size = New System.Drawing.Size(232, 242)
        Me.ThirdTabPage.Text = "Using USB Cable"
        'FooterPanel
        Me.FooterPanel.Controls.Add(Me.lblOpdrachtgeverProjectNummer)
        Me.FooterPanel.Controls.Add(Me.Label27)
        Me.FooterPanel.Controls.Add(Me.Label25)
        Me.FooterPanel.Controls.Add(Me.Label26)
        Me.FooterPanel.Controls.Add(Me.DataRxLabel)
        Me.FooterPanel.Controls.Add(Me.Label28)
        Me.FooterPanel.Controls.Add(Me.Label29)
        Me.FooterPanel.Controls.Add(Me.ProjectLeaderMobileLabel)
        Me.FooterPanel.Controls.Add(Me.FifteenthLabel)
        Me.FooterPanel.Controls.Add(Me.ProjectLeaderLabel)
        Me.FooterPanel.Controls.Add(Me.Label2)
        Me.FooterPanel.Controls.Add(Me.Label3)
        Me.FooterPanel.Controls.Add(Me.Label4)
        Me.FooterPanel.Controls.Add(Me.Label5)
        Me.FooterPanel.Controls.Add(Me.Label6)
        Me.FooterPanel.Controls.Add(Me.Label7)
        Me.FooterPanel.Controls.Add(Me.Label8)
        Me.FooterPanel.Controls.Add(Me.Label9)
        Me.FooterPanel.Location = New System.Drawing.Point(0, 0)
        Me.FooterPanel.Name = "pnl7"
        Me.FooterPanel.Size = New System.Drawing.Size(240, 245)
        'lblOpdrachtgeverProjectNummer
        Me.lblOpdrachtgeverProjectNummer.Location = New System.Drawing.Point(108, 44)
        Me.lblOpdrachtgeverProjectNummer.Name = "Label13"
        Me.lblOpdrachtgeverProjectNummer.Size = New System.Drawing.Size(126, 16)
        Me.lblOpdrachtgeverProjectNummer.Text = ":"
        'Label27
        Me.Label27.Location = New System.Drawing.Point(4, 44)
        Me.Label27.Name = "Label14"
        Me.Label27.Size = New System.Drawing.Size(100, 20)
        Me.Label27.Text = "Host DB Control"
        'Label25
        Me.Label25.Location = New System.Drawing.Point(108, 196)
        Me.Label25.Name = "Label15"
        Me.Label25.Size = New System.Drawing.Size(126, 16)
        Me.Label25.Text = ":"
        'Label26
        Me.Label26.Location = New System.Drawing.Point(108, 176)
        Me.Label26.Name = "Label16"
        Me.Label26.Size = New System.Drawing.Size(126, 16)
        Me.Label26.Text = ":"
        'DataRxLabel
        Me.DataRxLabel.Location = New System.Drawing.Point(4, 196)
        Me.DataRxLabel.Name = "Label17"
        Me.DataRxLabel.Size = New System.Drawing.Size(97, 20)
        Me.DataRxLabel.Text = "Data Rx"
        'Label28
        Me.Label28.Location = New System.Drawing.Point(4, 176)
        Me.Label28.Name = "Label18"
        Me.Label28.Size = New System.Drawing.Size(97, 20)
        Me.Label28.Text = "Data Tx"
        'Label29
        Me.Label29.Location = New System.Drawing.Point(4, 158)
        Me.Label29.Name = "Label19"
        Me.Label29.Size = New System.Drawing.Size(170, 20)
        Me.Label29.Text = "Twinstar Statistic"
        'ProjectLeaderMobileLabel
        Me.ProjectLeaderMobileLabel.Location = New System.Drawing.Point(108, 134)
        Me.ProjectLeaderMobileLabel.Name = "Label20"
        Me.ProjectLeaderMobileLabel.Size = New System.Drawing.Size(126, 16)
        Me.ProjectLeaderMobileLabel.Text = ":"
        'FifteenthLabel
        Me.FifteenthLabel.Location = New System.Drawing.Point(4, 134)
        Me.FifteenthLabel.Name = "Label21"
        Me.FifteenthLabel.Size = New System.Drawing.Size(97, 20)
        Me.FifteenthLabel.Text = "Protocol"
        'ProjectLeaderLabel
        Me.ProjectLeaderLabel.Location = New System.Drawing.Point(108, 114)
        Me.ProjectLeaderLabel.Name = "Label22"
        Me.ProjectLeaderLabel.Size = New System.Drawing.Size(126, 16)
        Me.ProjectLeaderLabel.Text = ":"
        'Label2
        Me.Label2.Location = New System.Drawing.Point(4, 114)
        Me.Label2.Name = "Label23"
        Me.Label2.Size = New System.Drawing.Size(97, 20)
        Me.Label2.Text = "Character Size"
        'Label3
        Me.Label3.Location = New System.Drawing.Point(108, 84)
        Me.Label3.Name = "Label24"
        Me.Label3.Size = New System.Drawing.Size(126, 16)
        Me.Label3.Text = ":"
        'Label4
        Me.Label4.Location = New System.Drawing.Point(4, 84)
        Me.Label4.Name = "Label25"
        Me.Label4.Size = New System.Drawing.Size(97, 20)
        Me.Label4.Text = "Flow Control"
        'Label5
        Me.Label5.Location = New System.Drawing.Point(108, 64)
        Me.Label5.Name = "Label26"
        Me.Label5.Size = New System.Drawing.Size(126, 16)
        Me.Label5.Text = ":"
        'Label6
        Me.Label6.Location = New System.Drawing.Point(4, 64)
        Me.Label6.Name = "Label28"
        Me.Label6.Size = New System.Drawing.Size(97, 20)
        Me.Label6.Text = "Speed"
        'Label7
        Me.Label7.Location = New System.Drawing.Point(108, 24)
        Me.Label7.Name = "Label27"
        Me.Label7.Size = New System.Drawing.Size(126, 16)
        Me.Label7.Text = ":"
        'Label8
        Me.Label8.Location = New System.Drawing.Point(4, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 20)
        Me.Label8.Text = ""
        'Label9
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(4, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(225, 20)
        Me.Label9.Text = ""
        'TabPage1
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "tp3"
        Me.TabPage1.Size = New System.Drawing.Size(232, 242)
        Me.TabPage1.Text = "Using GPRS"
        'Panel2
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.GprsValueLabel1)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.GprsValueLabel2)
        Me.Panel2.Controls.Add(Me.GprsValueLabel3)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.lblOpdrachtgever1)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "pnl6"
        Me.Panel2.Size = New System.Drawing.Size(240, 245)
        'Label36
        Me.Label36.Location = New System.Drawing.Point(108, 124)
        Me.Label36.Name = "Label29"
        Me.Label36.Size = New System.Drawing.Size(126, 16)
        Me.Label36.Text = ":"
        'Label37
        Me.Label37.Location = New System.Drawing.Point(4, 124)
        Me.Label37.Name = "Label30"
        Me.Label37.Size = New System.Drawing.Size(97, 20)
        Me.Label37.Text = "Send Number"
        'Label38
        Me.Label38.Location = New System.Drawing.Point(108, 104)
        Me.Label38.Name = "Label31"
        Me.Label38.Size = New System.Drawing.Size(126, 16)
        Me.Label38.Text = ":"
        'Label39
        Me.Label39.Location = New System.Drawing.Point(4, 104)
        Me.Label39.Name = "Label32"
        Me.Label39.Size = New System.Drawing.Size(97, 20)
        Me.Label39.Text = "Sending Flag"
        'GprsValueLabel1
        Me.GprsValueLabel1.Location = New System.Drawing.Point(108, 84)
        Me.GprsValueLabel1.Name = "Label33"
        Me.GprsValueLabel1.Size = New System.Drawing.Size(126, 16)
        Me.GprsValueLabel1.Text = ":"
        'Label41
        Me.Label41.Location = New System.Drawing.Point(4, 84)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(97, 20)
        Me.Label41.Text = ""
        'GprsValueLabel2
        Me.GprsValueLabel2.Location = New System.Drawing.Point(108, 64)
        Me.GprsValueLabel2.Name = "Label34"
        Me.GprsValueLabel2.Size = New System.Drawing.Size(126, 16)
        Me.GprsValueLabel2.Text = ":"
        'GprsValueLabel3
        Me.GprsValueLabel3.Location = New System.Drawing.Point(108, 44)
        Me.GprsValueLabel3.Name = "Label35"
        Me.GprsValueLabel3.Size = New System.Drawing.Size(126, 16)
        Me.GprsValueLabel3.Text = ":"
        'Label40
        Me.Label40.Location = New System.Drawing.Point(4, 44)
        Me.Label40.Name = "Label36"
        Me.Label40.Size = New System.Drawing.Size(97, 20)
        Me.Label40.Text = "Status Connection"
        'lblOpdrachtgever1
        Me.lblOpdrachtgever1.Location = New System.Drawing.Point(108, 24)
        Me.lblOpdrachtgever1.Name = "Label37"
        Me.lblOpdrachtgever1.Size = New System.Drawing.Size(126, 16)
        Me.lblOpdrachtgever1.Text = ":"
        'Label42
        Me.Label42.Location = New System.Drawing.Point(4, 24)
        Me.Label42.Name = "Label38"
        Me.Label42.Size = New System.Drawing.Size(97, 20)
        Me.Label42.Text = "Company Name"
        'Label43
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label43.Location = New System.Drawing.Point(4, 4)
        Me.Label43.Name = "Label39"
        Me.Label43.Size = New System.Drawing.Size(225, 20)
        Me.Label43.Text = "Using GPRS"
        'SecondTabPage
        Me.SecondTabPage.Controls.Add(Me.Panel1)
        Me.SecondTabPage.Location = New System.Drawing.Point(0, 0)
        Me.SecondTabPage.Name = "SecondTabPage"
        Me.SecondTabPage.Size = New System.Drawing.Size(232, 242)
        Me.SecondTabPage.Text = ""
        'Panel1
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 245)
        'Label34
        Me.Label34.Location = New System.Drawing.Point(108, 124)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(126, 16)
        Me.Label34.Text = ""
        'Label35
        Me.Label35.Location = New System.Drawing.Point(4, 124)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(97, 20)
        Me.Label35.Text = ""
        'Label10
        Me.Label10.Location = New System.Drawing.Point(111, 194)
        Me.Label10.Name = "Label40"
        Me.Label10.Size = New System.Drawing.Size(117, 16)
        Me.Label10.Text = ":"
        'Label11
        Me.Label11.Location = New System.Drawing.Point(4, 194)
        Me.Label11.Name = "Label42"
        Me.Label11.Size = New System.Drawing.Size(106, 20)
        Me.Label11.Text = "Company Email"
        'Label12
        Me.Label12.Location = New System.Drawing.Point(4, 174)
        Me.Label12.Name = "Label43"
        Me.Label12.Size = New System.Drawing.Size(97, 20)
        Me.Label12.Text = "Email"
        'Label13
        Me.Label13.Location = New System.Drawing.Point(107, 144)
        Me.Label13.Name = "Label45"
        Me.Label13.Size = New System.Drawing.Size(126, 16)
        Me.Label13.Text = ":"
        'Label14
        Me.Label14.Location = New System.Drawing.Point(3, 144)
        Me.Label14.Name = "Label44"
        Me.Label14.Size = New System.Drawing.Size(97, 20)
        Me.Label14.Text = "Host Server"
        'Label15
        Me.Label15.Location = New System.Drawing.Point(108, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, 16)
        Me.Label15.Text = ""
        'Label16
        Me.Label16.Location = New System.Drawing.Point(4, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 20)
        Me.Label16.Text = ""
        'Label17
        Me.Label17.Location = New System.Drawing.Point(108, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(126, 16)
        Me.Label17.Text = ""
        'Label18
        Me.Label18.Location = New System.Drawing.Point(4, 84)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 20)
        Me.Label18.Text = ""
        'Label19
        Me.Label19.Location = New System.Drawing.Point(108, 64)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(126, 16)
        Me.Label19.Text = ""
        'Label20
        Me.Label20.Location = New System.Drawing.Point(108, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(126, 16)
        Me.Label20.Text = ""
        'Label21
        Me.Label21.Location = New System.Drawing.Point(4, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(97, 20)
        Me.Label21.Text = ""
        'Label22
        Me.Label22.Location = New System.Drawing.Point(108, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(126, 16)
        Me.Label22.Text = ""
        'Label23
        Me.Label23.Location = New System.Drawing.Point(4, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(97, 20)
        Me.Label23.Text = ""
        'Label24
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.Location = New System.Drawing.Point(4, 4)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(225, 20)
        Me.Label24.Text = ""
        'Timer1
        Me.Timer1.Interval = 1000
        'MainForm2
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.MainPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "Setting"
        Me.Text = "Setting"
        Me.MainPanel.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.FirstTabPage.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.ThirdTabPage.ResumeLayout(False)
        Me.FooterPanel.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.SecondTabPage.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private _mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents NewDataFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OpenDataFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CloseMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveAsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents cmdVerzendenPerEmail As System.Windows.Forms.MenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ProjectDataMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents EditProjectMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents NewProjectMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents AddSamplerMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditSamplersMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ChooseSamplersMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents FirstTabPage As System.Windows.Forms.TabPage
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ActionButton As System.Windows.Forms.Button
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents FieldWorkOfficeLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectNumberLabel As System.Windows.Forms.Label
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents EleventhLabel As System.Windows.Forms.Label
    Friend WithEvents TwelfthLabel As System.Windows.Forms.Label
    Friend WithEvents ThirteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SelectionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FileNameLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents lblOpdrachtgeverProjectNummer As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents DataRxLabel As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ProjectLeaderMobileLabel As System.Windows.Forms.Label
    Friend WithEvents FifteenthLabel As System.Windows.Forms.Label
    Friend WithEvents ProjectLeaderLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents GprsValueLabel1 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents GprsValueLabel2 As System.Windows.Forms.Label
    Friend WithEvents GprsValueLabel3 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblOpdrachtgever1 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents SecondTabPage As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
End Namespace
