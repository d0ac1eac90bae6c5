Namespace EvraNo
Partial Class BatchPlanForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me._mainMenu = New System.Windows.Forms.MainMenu()
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem()
        Me.PrintMenuItem = New System.Windows.Forms.MenuItem()
        Me.CloseMenuItem = New System.Windows.Forms.MenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.FirstTab = New System.Windows.Forms.TabPage()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.ThirdLabel = New System.Windows.Forms.Label()
        Me.FourthLabel = New System.Windows.Forms.Label()
        Me.Label01 = New System.Windows.Forms.Label()
        Me.Label02 = New System.Windows.Forms.Label()
        Me.Label03 = New System.Windows.Forms.Label()
        Me.Label04 = New System.Windows.Forms.Label()
        Me.Label05 = New System.Windows.Forms.Label()
        Me.Label06 = New System.Windows.Forms.Label()
        Me.Label07 = New System.Windows.Forms.Label()
        Me.Label08 = New System.Windows.Forms.Label()
        Me.Label09 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.SecondTab = New System.Windows.Forms.TabPage()
        Me.DetailPanel = New System.Windows.Forms.Panel()
        Me.FifthTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksText = New System.Windows.Forms.TextBox()
        Me.SecondTextBox = New System.Windows.Forms.TextBox()
        Me.GradeCombo = New System.Windows.Forms.ComboBox()
        Me.FifthLabel = New System.Windows.Forms.Label()
        Me.SixthLabel = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.MaterialCombo = New System.Windows.Forms.ComboBox()
        Me.FirstTextBox = New System.Windows.Forms.TextBox()
        Me.ThirdTextBox = New System.Windows.Forms.TextBox()
        Me.ProtocolCombo = New System.Windows.Forms.ComboBox()
        Me.LayingCombo = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GradeLabel = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.SelectionComboBox = New System.Windows.Forms.ComboBox()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.SecondHiddenTextBox = New System.Windows.Forms.TextBox()
        Me.ThirdHiddenTextBox = New System.Windows.Forms.TextBox()
        Me.FourthTextBox = New System.Windows.Forms.TextBox()
        Me.FirstHiddenTextBox = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.EleventhLabel = New System.Windows.Forms.Label()
        Me.SixthTextBox = New System.Windows.Forms.TextBox()
        Me.SeventhTextBox = New System.Windows.Forms.TextBox()
        Me.EighthTextBox = New System.Windows.Forms.TextBox()
        Me.NinthTextBox = New System.Windows.Forms.TextBox()
        Me.EighthLabel = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.SeventhLabel = New System.Windows.Forms.Label()
        Me.TenthLabel = New System.Windows.Forms.Label()
        Me.NinthLabel = New System.Windows.Forms.Label()
        Me.FirstTabPage = New System.Windows.Forms.TabPage()
        Me.SecondPanel = New System.Windows.Forms.Panel()
        Me.RejectButton = New System.Windows.Forms.Button()
        Me.ApproveButton = New System.Windows.Forms.Button()
        Me.PlanCombo = New System.Windows.Forms.ComboBox()
        Me.CountText = New System.Windows.Forms.TextBox()
        Me.CodeLabel = New System.Windows.Forms.Label()
        Me.BatchCombo = New System.Windows.Forms.ComboBox()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.NotesText = New System.Windows.Forms.TextBox()
        Me.ReferenceLabel = New System.Windows.Forms.Label()
        Me.DeliveryDate = New System.Windows.Forms.DateTimePicker()
        Me.SupplierLabel = New System.Windows.Forms.Label()
        Me.SupplierText = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.SampleDate = New System.Windows.Forms.DateTimePicker()
        Me.SampleLabel = New System.Windows.Forms.Label()
        Me.InspectionDate = New System.Windows.Forms.DateTimePicker()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.WeightLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.InspectorLabel = New System.Windows.Forms.Label()
        Me.EighteenthLabel = New System.Windows.Forms.Label()
        Me.NineteenthLabel = New System.Windows.Forms.Label()
        Me.TwentiethLabel = New System.Windows.Forms.Label()
        Me.TwentyFirstLabel = New System.Windows.Forms.Label()
        Me.TwentySecondLabel = New System.Windows.Forms.Label()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.SecondTabPage = New System.Windows.Forms.TabPage()
        Me.ActionPanel = New System.Windows.Forms.Panel()
        Me.MachineText = New System.Windows.Forms.TextBox()
        Me.ActionButton = New System.Windows.Forms.Button()
        Me.GrabCountText = New System.Windows.Forms.TextBox()
        Me.MachineCombo = New System.Windows.Forms.ComboBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.LabText = New System.Windows.Forms.TextBox()
        Me.LabCombo = New System.Windows.Forms.ComboBox()
        Me.RegionLabel = New System.Windows.Forms.Label()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.PostalCodeLabel = New System.Windows.Forms.Label()
        Me.FlowText = New System.Windows.Forms.TextBox()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.ActionDateLabel = New System.Windows.Forms.Label()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.ShippingLabel = New System.Windows.Forms.Label()
        Me.GrandTotalLabel = New System.Windows.Forms.Label()
        Me.ActionStatusLabel = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.ErrorLabel = New System.Windows.Forms.Label()
        Me.ResultLabel = New System.Windows.Forms.Label()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.DetailLabel = New System.Windows.Forms.Label()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.ThirdTabPage = New System.Windows.Forms.TabPage()
        Me.CommentPanel = New System.Windows.Forms.Panel()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.CommentTitleLabel = New System.Windows.Forms.Label()
        Me.ProductLabel = New System.Windows.Forms.Label()
        Me.ActivityListBox = New System.Windows.Forms.ListBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.CommentCaptionLabel = New System.Windows.Forms.Label()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.BatchLabel = New System.Windows.Forms.Label()
        Me.PlanLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.FourthTabPage = New System.Windows.Forms.TabPage()
        Me.FirstPanel = New System.Windows.Forms.Panel()
        Me.TwelfthLabel = New System.Windows.Forms.Label()
        Me.ThirteenthLabel = New System.Windows.Forms.Label()
        Me.TenthTextBox = New System.Windows.Forms.TextBox()
        Me.FourteenthLabel = New System.Windows.Forms.Label()
        Me.FifteenthLabel = New System.Windows.Forms.Label()
        Me.SixteenthLabel = New System.Windows.Forms.Label()
        Me.SeventeenthLabel = New System.Windows.Forms.Label()
        Me.EntryInputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.ContentPanel.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.FirstTab.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.SecondTab.SuspendLayout()
        Me.DetailPanel.SuspendLayout()
        Me.FirstTabPage.SuspendLayout()
        Me.SecondPanel.SuspendLayout()
        Me.SecondTabPage.SuspendLayout()
        Me.ActionPanel.SuspendLayout()
        Me.ThirdTabPage.SuspendLayout()
        Me.CommentPanel.SuspendLayout()
        Me.FourthTabPage.SuspendLayout()
        Me.FirstPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.SaveMenuItem)
        Me._mainMenu.MenuItems.Add(Me.PrintMenuItem)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Text = Global.[Shared].StringDecoder.Decode(490694686)
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.MenuItems.Add(Me.CloseMenuItem)
        Me.PrintMenuItem.Text = Global.[Shared].StringDecoder.Decode(490694711)
        '
        'CloseMenuItem
        '
        Me.CloseMenuItem.MenuItems.Add(Me.HelpMenuItem)
        Me.CloseMenuItem.Text = Global.[Shared].StringDecoder.Decode(490695103)
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Text = Global.[Shared].StringDecoder2.DecodeString(490694953)
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.MainTabs)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = Global.[Shared].StringDecoder.Decode(490694802)
        Me.ContentPanel.Size = New System.Drawing.Size(240, 268)
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.FirstTab)
        Me.MainTabs.Controls.Add(Me.SecondTab)
        Me.MainTabs.Controls.Add(Me.FirstTabPage)
        Me.MainTabs.Controls.Add(Me.SecondTabPage)
        Me.MainTabs.Controls.Add(Me.ThirdTabPage)
        Me.MainTabs.Controls.Add(Me.FourthTabPage)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.None
        Me.MainTabs.Location = New System.Drawing.Point(0, 0)
        Me.MainTabs.Name = Global.Resources.StringDecoder2.Decode(1261222931)
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(240, 268)
        Me.MainTabs.TabIndex = 5
        '
        'FirstTab
        '
        Me.FirstTab.Controls.Add(Me.HeaderPanel)
        Me.FirstTab.Location = New System.Drawing.Point(0, 0)
        Me.FirstTab.Name = Global.Resources.StringDecoder2.Decode(1261222930)
        Me.FirstTab.Size = New System.Drawing.Size(240, 245)
        Me.FirstTab.Text = Global.Resources.StringDecoder2.Decode(1261223304)
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.FooterPanel)
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = Global.Resources.CharTable.Decrypt(1261223303)
        Me.HeaderPanel.Size = New System.Drawing.Size(240, 245)
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.ThirdLabel)
        Me.FooterPanel.Controls.Add(Me.FourthLabel)
        Me.FooterPanel.Controls.Add(Me.Label01)
        Me.FooterPanel.Controls.Add(Me.Label02)
        Me.FooterPanel.Controls.Add(Me.Label03)
        Me.FooterPanel.Controls.Add(Me.Label04)
        Me.FooterPanel.Controls.Add(Me.Label05)
        Me.FooterPanel.Controls.Add(Me.Label06)
        Me.FooterPanel.Controls.Add(Me.Label07)
        Me.FooterPanel.Controls.Add(Me.Label08)
        Me.FooterPanel.Controls.Add(Me.Label09)
        Me.FooterPanel.Controls.Add(Me.Label10)
        Me.FooterPanel.Controls.Add(Me.Label11)
        Me.FooterPanel.Controls.Add(Me.Label12)
        Me.FooterPanel.Controls.Add(Me.Label13)
        Me.FooterPanel.Controls.Add(Me.Label14)
        Me.FooterPanel.Controls.Add(Me.Label15)
        Me.FooterPanel.Controls.Add(Me.Label16)
        Me.FooterPanel.Controls.Add(Me.Label17)
        Me.FooterPanel.Controls.Add(Me.Label18)
        Me.FooterPanel.Controls.Add(Me.Label19)
        Me.FooterPanel.Location = New System.Drawing.Point(0, 0)
        Me.FooterPanel.Name = Global.[Shared].StringDecoder3.DecodeString(490694749)
        Me.FooterPanel.Size = New System.Drawing.Size(240, 245)
        '
        'ThirdLabel
        '
        Me.ThirdLabel.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ThirdLabel.Location = New System.Drawing.Point(108, 185)
        Me.ThirdLabel.Name = Global.Resources.StringDecoder.GetString(1261222973)
        Me.ThirdLabel.Size = New System.Drawing.Size(126, 16)
        Me.ThirdLabel.Text = Global.Resources.StringDecoder2.Decode(1261223307)
        '
        'FourthLabel
        '
        Me.FourthLabel.Location = New System.Drawing.Point(4, 185)
        Me.FourthLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223088)
        Me.FourthLabel.Size = New System.Drawing.Size(104, 20)
        Me.FourthLabel.Text = Global.Resources.StringDecoder.GetString(1261223112)
        '
        'Label01
        '
        Me.Label01.Location = New System.Drawing.Point(89, 4)
        Me.Label01.Name = Global.Resources.CharTable.Decrypt(1261223302)
        Me.Label01.Size = New System.Drawing.Size(144, 20)
        Me.Label01.Text = Global.[Shared].StringDecryptor.DecodeString(1261223009)
        '
        'Label02
        '
        Me.Label02.Location = New System.Drawing.Point(48, 4)
        Me.Label02.Name = Global.Resources.StringDecoder3.GetString(1261223308)
        Me.Label02.Size = New System.Drawing.Size(49, 16)
        Me.Label02.Text = Global.Resources.CharTable.Decrypt(1261223173)
        '
        'Label03
        '
        Me.Label03.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 9.0!, System.Drawing.FontStyle.Italic)
        Me.Label03.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label03.Location = New System.Drawing.Point(4, 203)
        Me.Label03.Name = Global.Resources.StringDecoder2.Decode(1261223070)
        Me.Label03.Size = New System.Drawing.Size(230, 42)
        Me.Label03.Text = Global.Resources.StringDecoder3.GetString(1261223311)
        '
        'Label04
        '
        Me.Label04.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label04.Location = New System.Drawing.Point(108, 165)
        Me.Label04.Name = Global.[Shared].StringDecoder2.DecodeString(490695141)
        Me.Label04.Size = New System.Drawing.Size(126, 16)
        Me.Label04.Text = Global.Resources.StringDecoder3.GetString(1261223310)
        '
        'Label05
        '
        Me.Label05.Location = New System.Drawing.Point(4, 165)
        Me.Label05.Name = Global.[Shared].StringDecoder3.DecodeString(490694931)
        Me.Label05.Size = New System.Drawing.Size(97, 20)
        Me.Label05.Text = Global.[Shared].StringDecoder2.DecodeString(490694715)
        '
        'Label06
        '
        Me.Label06.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label06.Location = New System.Drawing.Point(108, 145)
        Me.Label06.Name = Global.[Shared].StringDecoder3.DecodeString(490695106)
        Me.Label06.Size = New System.Drawing.Size(126, 16)
        Me.Label06.Text = Global.[Shared].StringDecoder2.DecodeString(490694714)
        '
        'Label07
        '
        Me.Label07.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label07.Location = New System.Drawing.Point(108, 125)
        Me.Label07.Name = Global.Resources.StringDecoder.GetString(1261223302)
        Me.Label07.Size = New System.Drawing.Size(126, 16)
        Me.Label07.Text = Global.Resources.StringDecoder2.Decode(1261223306)
        '
        'Label08
        '
        Me.Label08.Location = New System.Drawing.Point(4, 125)
        Me.Label08.Name = Global.[Shared].StringDecoder3.DecodeString(490695061)
        Me.Label08.Size = New System.Drawing.Size(97, 20)
        Me.Label08.Text = Global.[Shared].StringDecoder2.DecodeString(490694709)
        '
        'Label09
        '
        Me.Label09.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label09.Location = New System.Drawing.Point(108, 105)
        Me.Label09.Name = Global.Resources.StringDecoder.GetString(1261223297)
        Me.Label09.Size = New System.Drawing.Size(126, 16)
        Me.Label09.Text = Global.Resources.StringDecoder2.Decode(1261223317)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(4, 105)
        Me.Label10.Name = Global.[Shared].StringDecoder3.DecodeString(490695110)
        Me.Label10.Size = New System.Drawing.Size(97, 20)
        Me.Label10.Text = Global.[Shared].StringDecoder2.DecodeString(490694708)
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label11.Location = New System.Drawing.Point(110, 65)
        Me.Label11.Name = Global.Resources.StringDecoder.GetString(1261222966)
        Me.Label11.Size = New System.Drawing.Size(126, 16)
        Me.Label11.Text = Global.Resources.StringDecoder2.Decode(1261223316)
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label12.Location = New System.Drawing.Point(110, 45)
        Me.Label12.Name = Global.[Shared].StringDecoder2.DecodeString(490695145)
        Me.Label12.Size = New System.Drawing.Size(126, 16)
        Me.Label12.Text = Global.Resources.StringDecoder3.GetString(1261222930)
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label13.Location = New System.Drawing.Point(110, 85)
        Me.Label13.Name = Global.Resources.StringDecoder2.Decode(1261223319)
        Me.Label13.Size = New System.Drawing.Size(126, 16)
        Me.Label13.Text = Global.[Shared].StringDecoder.Decode(490694744)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(4, 85)
        Me.Label14.Name = Global.[Shared].StringDecoder2.DecodeString(490695155)
        Me.Label14.Size = New System.Drawing.Size(97, 20)
        Me.Label14.Text = Global.Resources.StringDecoder3.GetString(1261223305)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(4, 65)
        Me.Label15.Name = Global.Resources.StringDecoder.GetString(1261223296)
        Me.Label15.Size = New System.Drawing.Size(97, 20)
        Me.Label15.Text = Global.Resources.StringDecoder2.Decode(1261223318)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(4, 45)
        Me.Label16.Name = Global.[Shared].StringDecoder3.DecodeString(490694748)
        Me.Label16.Size = New System.Drawing.Size(97, 20)
        Me.Label16.Text = Global.[Shared].StringDecoder2.DecodeString(490694711)
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.Location = New System.Drawing.Point(4, 24)
        Me.Label17.Name = Global.Resources.StringDecoder2.Decode(1261223094)
        Me.Label17.Size = New System.Drawing.Size(131, 20)
        Me.Label17.Text = Global.Resources.StringDecoder3.GetString(1261223304)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(25, 4)
        Me.Label18.Name = Global.Resources.StringDecoder.GetString(1261223299)
        Me.Label18.Size = New System.Drawing.Size(25, 16)
        Me.Label18.Text = Global.Resources.StringDecoder2.Decode(1261223313)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(4, 4)
        Me.Label19.Name = Global.Resources.StringDecoder2.Decode(1261223093)
        Me.Label19.Size = New System.Drawing.Size(25, 16)
        Me.Label19.Text = Global.[Shared].StringDecoder.Decode(490694747)
        '
        'SecondTab
        '
        Me.SecondTab.Controls.Add(Me.DetailPanel)
        Me.SecondTab.Location = New System.Drawing.Point(0, 0)
        Me.SecondTab.Name = Global.[Shared].StringDecoder3.DecodeString(490694751)
        Me.SecondTab.Size = New System.Drawing.Size(232, 242)
        Me.SecondTab.Text = Global.[Shared].StringDecoder3.DecodeString(490694750)
        '
        'DetailPanel
        '
        Me.DetailPanel.Controls.Add(Me.FifthTextBox)
        Me.DetailPanel.Controls.Add(Me.RemarksText)
        Me.DetailPanel.Controls.Add(Me.SecondTextBox)
        Me.DetailPanel.Controls.Add(Me.GradeCombo)
        Me.DetailPanel.Controls.Add(Me.FifthLabel)
        Me.DetailPanel.Controls.Add(Me.SixthLabel)
        Me.DetailPanel.Controls.Add(Me.Label20)
        Me.DetailPanel.Controls.Add(Me.Label21)
        Me.DetailPanel.Controls.Add(Me.MaterialCombo)
        Me.DetailPanel.Controls.Add(Me.FirstTextBox)
        Me.DetailPanel.Controls.Add(Me.ThirdTextBox)
        Me.DetailPanel.Controls.Add(Me.ProtocolCombo)
        Me.DetailPanel.Controls.Add(Me.LayingCombo)
        Me.DetailPanel.Controls.Add(Me.Label23)
        Me.DetailPanel.Controls.Add(Me.GradeLabel)
        Me.DetailPanel.Controls.Add(Me.Label24)
        Me.DetailPanel.Controls.Add(Me.Label26)
        Me.DetailPanel.Controls.Add(Me.Label27)
        Me.DetailPanel.Controls.Add(Me.Label28)
        Me.DetailPanel.Controls.Add(Me.Label29)
        Me.DetailPanel.Controls.Add(Me.Label32)
        Me.DetailPanel.Controls.Add(Me.SelectionComboBox)
        Me.DetailPanel.Controls.Add(Me.FirstLabel)
        Me.DetailPanel.Controls.Add(Me.SecondLabel)
        Me.DetailPanel.Controls.Add(Me.SecondHiddenTextBox)
        Me.DetailPanel.Controls.Add(Me.ThirdHiddenTextBox)
        Me.DetailPanel.Controls.Add(Me.FourthTextBox)
        Me.DetailPanel.Controls.Add(Me.FirstHiddenTextBox)
        Me.DetailPanel.Controls.Add(Me.Label33)
        Me.DetailPanel.Controls.Add(Me.Label25)
        Me.DetailPanel.Controls.Add(Me.Label30)
        Me.DetailPanel.Controls.Add(Me.Label31)
        Me.DetailPanel.Controls.Add(Me.EleventhLabel)
        Me.DetailPanel.Controls.Add(Me.SixthTextBox)
        Me.DetailPanel.Controls.Add(Me.SeventhTextBox)
        Me.DetailPanel.Controls.Add(Me.EighthTextBox)
        Me.DetailPanel.Controls.Add(Me.NinthTextBox)
        Me.DetailPanel.Controls.Add(Me.EighthLabel)
        Me.DetailPanel.Controls.Add(Me.Label22)
        Me.DetailPanel.Controls.Add(Me.SeventhLabel)
        Me.DetailPanel.Controls.Add(Me.TenthLabel)
        Me.DetailPanel.Controls.Add(Me.NinthLabel)
        Me.DetailPanel.Location = New System.Drawing.Point(0, -1)
        Me.DetailPanel.Name = Global.Resources.CharTable.Decrypt(1261223297)
        Me.DetailPanel.Size = New System.Drawing.Size(240, 245)
        '
        'FifthTextBox
        '
        Me.FifthTextBox.Location = New System.Drawing.Point(143, 221)
        Me.FifthTextBox.MaxLength = 3
        Me.FifthTextBox.Multiline = True
        Me.FifthTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223312)
        Me.FifthTextBox.Size = New System.Drawing.Size(31, 21)
        Me.FifthTextBox.TabIndex = 14
        Me.FifthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RemarksText
        '
        Me.RemarksText.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RemarksText.Location = New System.Drawing.Point(160, 140)
        Me.RemarksText.MaxLength = 6
        Me.RemarksText.Multiline = True
        Me.RemarksText.Name = Global.Resources.StringDecoder.GetString(1261223298)
        Me.RemarksText.Size = New System.Drawing.Size(42, 20)
        Me.RemarksText.TabIndex = 11
        Me.RemarksText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RemarksText.WordWrap = False
        '
        'SecondTextBox
        '
        Me.SecondTextBox.Location = New System.Drawing.Point(122, 201)
        Me.SecondTextBox.MaxLength = 4
        Me.SecondTextBox.Multiline = True
        Me.SecondTextBox.Name = Global.Resources.StringDecoder.GetString(1261223309)
        Me.SecondTextBox.Size = New System.Drawing.Size(52, 21)
        Me.SecondTextBox.TabIndex = 13
        Me.SecondTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GradeCombo
        '
        Me.GradeCombo.Location = New System.Drawing.Point(122, 182)
        Me.GradeCombo.Name = Global.Resources.CharTable.Decrypt(1261223296)
        Me.GradeCombo.Size = New System.Drawing.Size(114, 22)
        Me.GradeCombo.TabIndex = 12
        '
        'FifthLabel
        '
        Me.FifthLabel.Location = New System.Drawing.Point(175, 224)
        Me.FifthLabel.Name = Global.Resources.StringDecoder.GetString(1261223007)
        Me.FifthLabel.Size = New System.Drawing.Size(14, 20)
        Me.FifthLabel.Text = Global.Resources.StringDecoder2.Decode(1261223315)
        '
        'SixthLabel
        '
        Me.SixthLabel.Location = New System.Drawing.Point(4, 225)
        Me.SixthLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261222998)
        Me.SixthLabel.Size = New System.Drawing.Size(177, 20)
        Me.SixthLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694745)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(89, 4)
        Me.Label20.Name = Global.[Shared].StringDecoder.Decode(490694746)
        Me.Label20.Size = New System.Drawing.Size(147, 16)
        Me.Label20.Text = Global.Resources.CharTable.Decrypt(1261223023)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(48, 4)
        Me.Label21.Name = Global.Resources.StringDecoder2.Decode(1261223314)
        Me.Label21.Size = New System.Drawing.Size(49, 16)
        Me.Label21.Text = Global.[Shared].StringDecoder.Decode(490694924)
        '
        'MaterialCombo
        '
        Me.MaterialCombo.Location = New System.Drawing.Point(76, 41)
        Me.MaterialCombo.Name = Global.[Shared].StringDecryptor.DecodeString(1261223416)
        Me.MaterialCombo.Size = New System.Drawing.Size(157, 22)
        Me.MaterialCombo.TabIndex = 1
        '
        'FirstTextBox
        '
        Me.FirstTextBox.Location = New System.Drawing.Point(76, 140)
        Me.FirstTextBox.MaxLength = 5
        Me.FirstTextBox.Multiline = True
        Me.FirstTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223419)
        Me.FirstTextBox.Size = New System.Drawing.Size(52, 21)
        Me.FirstTextBox.TabIndex = 9
        Me.FirstTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ThirdTextBox
        '
        Me.ThirdTextBox.Location = New System.Drawing.Point(76, 160)
        Me.ThirdTextBox.MaxLength = 4
        Me.ThirdTextBox.Multiline = True
        Me.ThirdTextBox.Name = Global.Resources.CharTable.Decrypt(1261223299)
        Me.ThirdTextBox.Size = New System.Drawing.Size(52, 21)
        Me.ThirdTextBox.TabIndex = 10
        Me.ThirdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ProtocolCombo
        '
        Me.ProtocolCombo.Location = New System.Drawing.Point(76, 79)
        Me.ProtocolCombo.Name = Global.Resources.StringDecoder3.GetString(1261223307)
        Me.ProtocolCombo.Size = New System.Drawing.Size(157, 22)
        Me.ProtocolCombo.TabIndex = 3
        '
        'LayingCombo
        '
        Me.LayingCombo.Location = New System.Drawing.Point(76, 60)
        Me.LayingCombo.Name = Global.Resources.StringDecoder2.Decode(1261223325)
        Me.LayingCombo.Size = New System.Drawing.Size(157, 22)
        Me.LayingCombo.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(206, 140)
        Me.Label23.Name = Global.[Shared].StringDecoder3.DecodeString(490694744)
        Me.Label23.Size = New System.Drawing.Size(22, 20)
        Me.Label23.Text = Global.[Shared].StringDecoder2.DecodeString(490694710)
        '
        'GradeLabel
        '
        Me.GradeLabel.Location = New System.Drawing.Point(4, 185)
        Me.GradeLabel.Name = Global.Resources.CharTable.Decrypt(1261223298)
        Me.GradeLabel.Size = New System.Drawing.Size(122, 21)
        Me.GradeLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694747)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(4, 143)
        Me.Label24.Name = Global.Resources.StringDecoder3.GetString(1261223306)
        Me.Label24.Size = New System.Drawing.Size(63, 20)
        Me.Label24.Text = Global.Resources.CharTable.Decrypt(1261223309)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(178, 204)
        Me.Label26.Name = Global.Resources.CharTable.Decrypt(1261223308)
        Me.Label26.Size = New System.Drawing.Size(47, 20)
        Me.Label26.Text = Global.[Shared].StringDecoder3.DecodeString(490694746)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(4, 205)
        Me.Label27.Name = Global.Resources.StringDecoder3.GetString(1261223317)
        Me.Label27.Size = New System.Drawing.Size(97, 20)
        Me.Label27.Text = Global.Resources.CharTable.Decrypt(1261223311)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(132, 163)
        Me.Label28.Name = Global.Resources.CharTable.Decrypt(1261223310)
        Me.Label28.Size = New System.Drawing.Size(47, 20)
        Me.Label28.Text = Global.[Shared].StringDecoder3.DecodeString(490694741)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(4, 163)
        Me.Label29.Name = Global.Resources.StringDecoder3.GetString(1261223316)
        Me.Label29.Size = New System.Drawing.Size(97, 20)
        Me.Label29.Text = Global.Resources.CharTable.Decrypt(1261223305)
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(131, 143)
        Me.Label32.Name = Global.Resources.CharTable.Decrypt(1261223304)
        Me.Label32.Size = New System.Drawing.Size(31, 20)
        Me.Label32.Text = Global.[Shared].StringDecoder3.DecodeString(490694740)
        '
        'SelectionComboBox
        '
        Me.SelectionComboBox.Location = New System.Drawing.Point(76, 97)
        Me.SelectionComboBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694705)
        Me.SelectionComboBox.Size = New System.Drawing.Size(157, 22)
        Me.SelectionComboBox.TabIndex = 4
        '
        'FirstLabel
        '
        Me.FirstLabel.Location = New System.Drawing.Point(25, 4)
        Me.FirstLabel.Name = Global.Resources.StringDecoder3.GetString(1261223319)
        Me.FirstLabel.Size = New System.Drawing.Size(25, 16)
        Me.FirstLabel.Text = Global.Resources.CharTable.Decrypt(1261223417)
        '
        'SecondLabel
        '
        Me.SecondLabel.Location = New System.Drawing.Point(4, 4)
        Me.SecondLabel.Name = Global.Resources.CharTable.Decrypt(1261222989)
        Me.SecondLabel.Size = New System.Drawing.Size(25, 16)
        Me.SecondLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694714)
        '
        'SecondHiddenTextBox
        '
        Me.SecondHiddenTextBox.Location = New System.Drawing.Point(76, 40)
        Me.SecondHiddenTextBox.MaxLength = 100
        Me.SecondHiddenTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694743)
        Me.SecondHiddenTextBox.Size = New System.Drawing.Size(157, 21)
        Me.SecondHiddenTextBox.TabIndex = 1001
        Me.SecondHiddenTextBox.Visible = False
        '
        'ThirdHiddenTextBox
        '
        Me.ThirdHiddenTextBox.Location = New System.Drawing.Point(76, 98)
        Me.ThirdHiddenTextBox.MaxLength = 100
        Me.ThirdHiddenTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694704)
        Me.ThirdHiddenTextBox.Size = New System.Drawing.Size(157, 21)
        Me.ThirdHiddenTextBox.TabIndex = 1004
        Me.ThirdHiddenTextBox.Visible = False
        '
        'FourthTextBox
        '
        Me.FourthTextBox.Location = New System.Drawing.Point(76, 79)
        Me.FourthTextBox.MaxLength = 100
        Me.FourthTextBox.Name = Global.Resources.StringDecoder3.GetString(1261223318)
        Me.FourthTextBox.Size = New System.Drawing.Size(157, 21)
        Me.FourthTextBox.TabIndex = 1003
        Me.FourthTextBox.Visible = False
        '
        'FirstHiddenTextBox
        '
        Me.FirstHiddenTextBox.Location = New System.Drawing.Point(76, 59)
        Me.FirstHiddenTextBox.MaxLength = 100
        Me.FirstHiddenTextBox.Name = Global.Resources.CharTable.Decrypt(1261223307)
        Me.FirstHiddenTextBox.Size = New System.Drawing.Size(157, 21)
        Me.FirstHiddenTextBox.TabIndex = 1002
        Me.FirstHiddenTextBox.Visible = False
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label33.Location = New System.Drawing.Point(4, 22)
        Me.Label33.Name = Global.Resources.StringDecoder.GetString(1261222997)
        Me.Label33.Size = New System.Drawing.Size(131, 20)
        Me.Label33.Text = Global.[Shared].StringDecoder2.DecodeString(490694707)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(4, 82)
        Me.Label25.Name = Global.[Shared].StringDecryptor.DecodeString(1261223418)
        Me.Label25.Size = New System.Drawing.Size(97, 20)
        Me.Label25.Text = Global.Resources.StringDecoder.GetString(1261223308)
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(4, 63)
        Me.Label30.Name = Global.Resources.CharTable.Decrypt(1261223306)
        Me.Label30.Size = New System.Drawing.Size(97, 20)
        Me.Label30.Text = Global.[Shared].StringDecoder3.DecodeString(490694742)
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(4, 42)
        Me.Label31.Name = Global.[Shared].StringDecoder.Decode(490694741)
        Me.Label31.Size = New System.Drawing.Size(97, 20)
        Me.Label31.Text = Global.[Shared].StringDecryptor.DecodeString(1261223301)
        '
        'EleventhLabel
        '
        Me.EleventhLabel.Location = New System.Drawing.Point(220, 119)
        Me.EleventhLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490694737)
        Me.EleventhLabel.Size = New System.Drawing.Size(16, 21)
        Me.EleventhLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694706)
        '
        'SixthTextBox
        '
        Me.SixthTextBox.Location = New System.Drawing.Point(76, 116)
        Me.SixthTextBox.MaxLength = 2
        Me.SixthTextBox.Multiline = True
        Me.SixthTextBox.Name = Global.Resources.CharTable.Decrypt(1261223317)
        Me.SixthTextBox.Size = New System.Drawing.Size(30, 21)
        Me.SixthTextBox.TabIndex = 5
        Me.SixthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SeventhTextBox
        '
        Me.SeventhTextBox.Location = New System.Drawing.Point(111, 116)
        Me.SeventhTextBox.MaxLength = 2
        Me.SeventhTextBox.Multiline = True
        Me.SeventhTextBox.Name = Global.Resources.StringDecoder.GetString(1261223311)
        Me.SeventhTextBox.Size = New System.Drawing.Size(22, 21)
        Me.SeventhTextBox.TabIndex = 6
        '
        'EighthTextBox
        '
        Me.EighthTextBox.Location = New System.Drawing.Point(160, 116)
        Me.EighthTextBox.MaxLength = 2
        Me.EighthTextBox.Multiline = True
        Me.EighthTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694838)
        Me.EighthTextBox.Size = New System.Drawing.Size(30, 21)
        Me.EighthTextBox.TabIndex = 7
        Me.EighthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NinthTextBox
        '
        Me.NinthTextBox.Location = New System.Drawing.Point(195, 116)
        Me.NinthTextBox.MaxLength = 2
        Me.NinthTextBox.Multiline = True
        Me.NinthTextBox.Name = Global.Resources.StringDecoder3.GetString(1261223313)
        Me.NinthTextBox.Size = New System.Drawing.Size(22, 21)
        Me.NinthTextBox.TabIndex = 8
        '
        'EighthLabel
        '
        Me.EighthLabel.Location = New System.Drawing.Point(4, 119)
        Me.EighthLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261222986)
        Me.EighthLabel.Size = New System.Drawing.Size(76, 21)
        Me.EighthLabel.Text = Global.Resources.StringDecoder.GetString(1261223310)
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(4, 101)
        Me.Label22.Name = Global.Resources.CharTable.Decrypt(1261223316)
        Me.Label22.Size = New System.Drawing.Size(97, 20)
        Me.Label22.Text = Global.[Shared].StringDecoder3.DecodeString(490694736)
        '
        'SeventhLabel
        '
        Me.SeventhLabel.Location = New System.Drawing.Point(106, 118)
        Me.SeventhLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490695057)
        Me.SeventhLabel.Size = New System.Drawing.Size(10, 20)
        Me.SeventhLabel.Text = Global.Resources.StringDecoder3.GetString(1261223239)
        '
        'TenthLabel
        '
        Me.TenthLabel.Location = New System.Drawing.Point(137, 119)
        Me.TenthLabel.Name = Global.[Shared].StringDecoder.Decode(490694740)
        Me.TenthLabel.Size = New System.Drawing.Size(31, 21)
        Me.TenthLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223300)
        '
        'NinthLabel
        '
        Me.NinthLabel.Location = New System.Drawing.Point(190, 118)
        Me.NinthLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490694950)
        Me.NinthLabel.Size = New System.Drawing.Size(10, 20)
        Me.NinthLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694846)
        '
        'FirstTabPage
        '
        Me.FirstTabPage.Controls.Add(Me.SecondPanel)
        Me.FirstTabPage.Location = New System.Drawing.Point(0, 0)
        Me.FirstTabPage.Name = Global.[Shared].StringDecoder.Decode(490694743)
        Me.FirstTabPage.Size = New System.Drawing.Size(232, 242)
        Me.FirstTabPage.Text = Global.[Shared].StringDecoder.Decode(490694742)
        '
        'SecondPanel
        '
        Me.SecondPanel.Controls.Add(Me.RejectButton)
        Me.SecondPanel.Controls.Add(Me.ApproveButton)
        Me.SecondPanel.Controls.Add(Me.PlanCombo)
        Me.SecondPanel.Controls.Add(Me.CountText)
        Me.SecondPanel.Controls.Add(Me.CodeLabel)
        Me.SecondPanel.Controls.Add(Me.BatchCombo)
        Me.SecondPanel.Controls.Add(Me.NextButton)
        Me.SecondPanel.Controls.Add(Me.CancelButton)
        Me.SecondPanel.Controls.Add(Me.SaveButton)
        Me.SecondPanel.Controls.Add(Me.NotesText)
        Me.SecondPanel.Controls.Add(Me.ReferenceLabel)
        Me.SecondPanel.Controls.Add(Me.DeliveryDate)
        Me.SecondPanel.Controls.Add(Me.SupplierLabel)
        Me.SecondPanel.Controls.Add(Me.SupplierText)
        Me.SecondPanel.Controls.Add(Me.QuantityLabel)
        Me.SecondPanel.Controls.Add(Me.SampleDate)
        Me.SecondPanel.Controls.Add(Me.SampleLabel)
        Me.SecondPanel.Controls.Add(Me.InspectionDate)
        Me.SecondPanel.Controls.Add(Me.HeaderLabel)
        Me.SecondPanel.Controls.Add(Me.WeightLabel)
        Me.SecondPanel.Controls.Add(Me.StatusLabel)
        Me.SecondPanel.Controls.Add(Me.InspectorLabel)
        Me.SecondPanel.Controls.Add(Me.EighteenthLabel)
        Me.SecondPanel.Controls.Add(Me.NineteenthLabel)
        Me.SecondPanel.Controls.Add(Me.TwentiethLabel)
        Me.SecondPanel.Controls.Add(Me.TwentyFirstLabel)
        Me.SecondPanel.Controls.Add(Me.TwentySecondLabel)
        Me.SecondPanel.Controls.Add(Me.NotesLabel)
        Me.SecondPanel.Controls.Add(Me.TitleLabel)
        Me.SecondPanel.Controls.Add(Me.CountLabel)
        Me.SecondPanel.Controls.Add(Me.SubtitleLabel)
        Me.SecondPanel.Location = New System.Drawing.Point(0, 0)
        Me.SecondPanel.Name = Global.[Shared].StringDecoder2.DecodeString(490694733)
        Me.SecondPanel.Size = New System.Drawing.Size(240, 245)
        '
        'RejectButton
        '
        Me.RejectButton.Location = New System.Drawing.Point(89, 199)
        Me.RejectButton.Name = Global.Resources.CharTable.Decrypt(1261223319)
        Me.RejectButton.Size = New System.Drawing.Size(18, 20)
        Me.RejectButton.TabIndex = 1078
        Me.RejectButton.Text = Global.[Shared].StringDecoder.Decode(490694737)
        Me.RejectButton.Visible = False
        '
        'ApproveButton
        '
        Me.ApproveButton.Location = New System.Drawing.Point(89, 158)
        Me.ApproveButton.Name = Global.[Shared].StringDecryptor.DecodeString(1261223303)
        Me.ApproveButton.Size = New System.Drawing.Size(18, 20)
        Me.ApproveButton.TabIndex = 1077
        Me.ApproveButton.Text = Global.Resources.CharTable.Decrypt(1261223318)
        Me.ApproveButton.Visible = False
        '
        'PlanCombo
        '
        Me.PlanCombo.Location = New System.Drawing.Point(128, 35)
        Me.PlanCombo.Name = Global.[Shared].StringDecoder3.DecodeString(490694739)
        Me.PlanCombo.Size = New System.Drawing.Size(105, 22)
        Me.PlanCombo.TabIndex = 13
        '
        'CountText
        '
        Me.CountText.Location = New System.Drawing.Point(128, 36)
        Me.CountText.MaxLength = 100
        Me.CountText.Name = Global.[Shared].StringDecoder2.DecodeString(490694732)
        Me.CountText.Size = New System.Drawing.Size(105, 21)
        Me.CountText.TabIndex = 1058
        Me.CountText.Visible = False
        '
        'CodeLabel
        '
        Me.CodeLabel.Location = New System.Drawing.Point(196, 79)
        Me.CodeLabel.Name = Global.Resources.CharTable.Decrypt(1261223054)
        Me.CodeLabel.Size = New System.Drawing.Size(39, 19)
        Me.CodeLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694738)
        '
        'BatchCombo
        '
        Me.BatchCombo.Location = New System.Drawing.Point(128, 76)
        Me.BatchCombo.Name = Global.Resources.StringDecoder.GetString(1261223305)
        Me.BatchCombo.Size = New System.Drawing.Size(64, 22)
        Me.BatchCombo.TabIndex = 1040
        '
        'NextButton
        '
        Me.NextButton.BackColor = System.Drawing.Color.White
        Me.NextButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.NextButton.Location = New System.Drawing.Point(106, 199)
        Me.NextButton.Name = Global.[Shared].StringDecoder.Decode(490694736)
        Me.NextButton.Size = New System.Drawing.Size(127, 22)
        Me.NextButton.TabIndex = 17
        Me.NextButton.Text = Global.[Shared].StringDecoder.Decode(490694739)
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.White
        Me.CancelButton.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 8.0!, System.Drawing.FontStyle.Regular)
        Me.CancelButton.Location = New System.Drawing.Point(106, 158)
        Me.CancelButton.Name = Global.[Shared].StringDecryptor.DecodeString(1261223302)
        Me.CancelButton.Size = New System.Drawing.Size(127, 22)
        Me.CancelButton.TabIndex = 15
        Me.CancelButton.Text = Global.[Shared].StringDecryptor.DecodeString(1261223297)
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.White
        Me.SaveButton.Location = New System.Drawing.Point(107, 114)
        Me.SaveButton.Name = Global.Resources.CharTable.Decrypt(1261223313)
        Me.SaveButton.Size = New System.Drawing.Size(126, 22)
        Me.SaveButton.TabIndex = 14
        Me.SaveButton.Text = Global.Resources.CharTable.Decrypt(1261223312)
        '
        'NotesText
        '
        Me.NotesText.Location = New System.Drawing.Point(106, 220)
        Me.NotesText.MaxLength = 100
        Me.NotesText.Name = Global.[Shared].StringDecoder.Decode(490694738)
        Me.NotesText.Size = New System.Drawing.Size(127, 21)
        Me.NotesText.TabIndex = 18
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.Location = New System.Drawing.Point(4, 223)
        Me.ReferenceLabel.Name = Global.Resources.StringDecoder3.GetString(1261223312)
        Me.ReferenceLabel.Size = New System.Drawing.Size(97, 20)
        Me.ReferenceLabel.Text = Global.Resources.CharTable.Decrypt(1261223315)
        '
        'DeliveryDate
        '
        Me.DeliveryDate.CustomFormat = Global.Resources.StringDecoder2.Decode(1261223324)
        Me.DeliveryDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DeliveryDate.Location = New System.Drawing.Point(106, 199)
        Me.DeliveryDate.Name = Global.[Shared].StringDecoder.Decode(490694765)
        Me.DeliveryDate.Size = New System.Drawing.Size(127, 22)
        Me.DeliveryDate.TabIndex = 1024
        '
        'SupplierLabel
        '
        Me.SupplierLabel.Location = New System.Drawing.Point(3, 202)
        Me.SupplierLabel.Name = Global.Resources.StringDecoder2.Decode(1261223002)
        Me.SupplierLabel.Size = New System.Drawing.Size(97, 20)
        Me.SupplierLabel.Text = Global.[Shared].StringDecoder.Decode(490694764)
        '
        'SupplierText
        '
        Me.SupplierText.Location = New System.Drawing.Point(106, 179)
        Me.SupplierText.MaxLength = 100
        Me.SupplierText.Name = Global.Resources.StringDecoder3.GetString(1261223315)
        Me.SupplierText.Size = New System.Drawing.Size(127, 21)
        Me.SupplierText.TabIndex = 16
        '
        'QuantityLabel
        '
        Me.QuantityLabel.Location = New System.Drawing.Point(4, 182)
        Me.QuantityLabel.Name = Global.Resources.StringDecoder2.Decode(1261223327)
        Me.QuantityLabel.Size = New System.Drawing.Size(97, 20)
        Me.QuantityLabel.Text = Global.[Shared].StringDecoder.Decode(490694767)
        '
        'SampleDate
        '
        Me.SampleDate.CustomFormat = Global.[Shared].StringDecoder2.DecodeString(490694735)
        Me.SampleDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.SampleDate.Location = New System.Drawing.Point(106, 158)
        Me.SampleDate.Name = Global.Resources.StringDecoder3.GetString(1261223314)
        Me.SampleDate.Size = New System.Drawing.Size(127, 22)
        Me.SampleDate.TabIndex = 15
        '
        'SampleLabel
        '
        Me.SampleLabel.Location = New System.Drawing.Point(3, 161)
        Me.SampleLabel.Name = Global.Resources.StringDecoder2.Decode(1261222953)
        Me.SampleLabel.Size = New System.Drawing.Size(97, 20)
        Me.SampleLabel.Text = Global.[Shared].StringDecoder.Decode(490694764)
        '
        'InspectionDate
        '
        Me.InspectionDate.CustomFormat = Global.[Shared].StringDecoder2.DecodeString(490694735)
        Me.InspectionDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.InspectionDate.Location = New System.Drawing.Point(107, 114)
        Me.InspectionDate.Name = Global.[Shared].StringDecoder.Decode(490694766)
        Me.InspectionDate.Size = New System.Drawing.Size(126, 22)
        Me.InspectionDate.TabIndex = 14
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(4, 139)
        Me.HeaderLabel.Name = Global.Resources.StringDecoder3.GetString(1261223325)
        Me.HeaderLabel.Size = New System.Drawing.Size(97, 20)
        Me.HeaderLabel.Text = Global.Resources.CharTable.Decrypt(1261222964)
        '
        'WeightLabel
        '
        Me.WeightLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 9.0!, System.Drawing.FontStyle.Bold)
        Me.WeightLabel.Location = New System.Drawing.Point(4, 98)
        Me.WeightLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261222987)
        Me.WeightLabel.Size = New System.Drawing.Size(188, 20)
        Me.WeightLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694765)
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(4, 37)
        Me.StatusLabel.Name = Global.[Shared].StringDecoder.Decode(490694761)
        Me.StatusLabel.Size = New System.Drawing.Size(131, 20)
        Me.StatusLabel.Text = Global.Resources.CharTable.Decrypt(1261223314)
        '
        'InspectorLabel
        '
        Me.InspectorLabel.Location = New System.Drawing.Point(4, 79)
        Me.InspectorLabel.Name = Global.Resources.StringDecoder2.Decode(1261223010)
        Me.InspectorLabel.Size = New System.Drawing.Size(113, 19)
        Me.InspectorLabel.Text = Global.[Shared].StringDecoder.Decode(490694760)
        '
        'EighteenthLabel
        '
        Me.EighteenthLabel.Location = New System.Drawing.Point(89, 2)
        Me.EighteenthLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694734)
        Me.EighteenthLabel.Size = New System.Drawing.Size(148, 18)
        Me.EighteenthLabel.Text = Global.Resources.StringDecoder2.Decode(1261223126)
        '
        'NineteenthLabel
        '
        Me.NineteenthLabel.Location = New System.Drawing.Point(48, 2)
        Me.NineteenthLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490694672)
        Me.NineteenthLabel.Size = New System.Drawing.Size(49, 16)
        Me.NineteenthLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490695084)
        '
        'TwentiethLabel
        '
        Me.TwentiethLabel.Location = New System.Drawing.Point(25, 2)
        Me.TwentiethLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223296)
        Me.TwentiethLabel.Size = New System.Drawing.Size(25, 16)
        Me.TwentiethLabel.Text = Global.Resources.StringDecoder.GetString(1261223304)
        '
        'TwentyFirstLabel
        '
        Me.TwentyFirstLabel.Location = New System.Drawing.Point(4, 2)
        Me.TwentyFirstLabel.Name = Global.Resources.StringDecoder.GetString(1261223307)
        Me.TwentyFirstLabel.Size = New System.Drawing.Size(25, 16)
        Me.TwentyFirstLabel.Text = Global.Resources.StringDecoder2.Decode(1261223326)
        '
        'TwentySecondLabel
        '
        Me.TwentySecondLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 9.0!, System.Drawing.FontStyle.Bold)
        Me.TwentySecondLabel.Location = New System.Drawing.Point(4, 20)
        Me.TwentySecondLabel.Name = Global.Resources.StringDecoder3.GetString(1261223324)
        Me.TwentySecondLabel.Size = New System.Drawing.Size(131, 20)
        Me.TwentySecondLabel.Text = Global.[Shared].StringDecoder.Decode(490694763)
        '
        'NotesLabel
        '
        Me.NotesLabel.Location = New System.Drawing.Point(107, 139)
        Me.NotesLabel.Name = Global.Resources.CharTable.Decrypt(1261223325)
        Me.NotesLabel.Size = New System.Drawing.Size(97, 20)
        Me.NotesLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695142)
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(4, 117)
        Me.TitleLabel.Name = Global.[Shared].StringDecoder.Decode(490694762)
        Me.TitleLabel.Size = New System.Drawing.Size(97, 20)
        Me.TitleLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223299)
        '
        'CountLabel
        '
        Me.CountLabel.Location = New System.Drawing.Point(128, 58)
        Me.CountLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490694764)
        Me.CountLabel.Size = New System.Drawing.Size(94, 20)
        Me.CountLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694729)
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.Location = New System.Drawing.Point(4, 58)
        Me.SubtitleLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223298)
        Me.SubtitleLabel.Size = New System.Drawing.Size(131, 20)
        Me.SubtitleLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694767)
        '
        'SecondTabPage
        '
        Me.SecondTabPage.Controls.Add(Me.ActionPanel)
        Me.SecondTabPage.Location = New System.Drawing.Point(0, 0)
        Me.SecondTabPage.Name = Global.Resources.StringDecoder2.Decode(1261222947)
        Me.SecondTabPage.Size = New System.Drawing.Size(240, 245)
        Me.SecondTabPage.Text = Global.Resources.StringDecoder2.Decode(1261223321)
        '
        'ActionPanel
        '
        Me.ActionPanel.AutoScroll = True
        Me.ActionPanel.Controls.Add(Me.MachineText)
        Me.ActionPanel.Controls.Add(Me.ActionButton)
        Me.ActionPanel.Controls.Add(Me.GrabCountText)
        Me.ActionPanel.Controls.Add(Me.MachineCombo)
        Me.ActionPanel.Controls.Add(Me.NameLabel)
        Me.ActionPanel.Controls.Add(Me.EmailLabel)
        Me.ActionPanel.Controls.Add(Me.PhoneLabel)
        Me.ActionPanel.Controls.Add(Me.LabText)
        Me.ActionPanel.Controls.Add(Me.LabCombo)
        Me.ActionPanel.Controls.Add(Me.RegionLabel)
        Me.ActionPanel.Controls.Add(Me.AddressLabel)
        Me.ActionPanel.Controls.Add(Me.PostalCodeLabel)
        Me.ActionPanel.Controls.Add(Me.FlowText)
        Me.ActionPanel.Controls.Add(Me.CityLabel)
        Me.ActionPanel.Controls.Add(Me.StateLabel)
        Me.ActionPanel.Controls.Add(Me.CountryLabel)
        Me.ActionPanel.Controls.Add(Me.NoteLabel)
        Me.ActionPanel.Controls.Add(Me.ActionDateLabel)
        Me.ActionPanel.Controls.Add(Me.TimeLabel)
        Me.ActionPanel.Controls.Add(Me.TotalLabel)
        Me.ActionPanel.Controls.Add(Me.TaxLabel)
        Me.ActionPanel.Controls.Add(Me.DiscountLabel)
        Me.ActionPanel.Controls.Add(Me.ShippingLabel)
        Me.ActionPanel.Controls.Add(Me.GrandTotalLabel)
        Me.ActionPanel.Controls.Add(Me.ActionStatusLabel)
        Me.ActionPanel.Controls.Add(Me.HintLabel)
        Me.ActionPanel.Controls.Add(Me.WarningLabel)
        Me.ActionPanel.Controls.Add(Me.ErrorLabel)
        Me.ActionPanel.Controls.Add(Me.ResultLabel)
        Me.ActionPanel.Controls.Add(Me.SummaryLabel)
        Me.ActionPanel.Controls.Add(Me.DetailLabel)
        Me.ActionPanel.Controls.Add(Me.FooterLabel)
        Me.ActionPanel.Location = New System.Drawing.Point(0, 0)
        Me.ActionPanel.Name = Global.Resources.StringDecoder3.GetString(1261223327)
        Me.ActionPanel.Size = New System.Drawing.Size(240, 245)
        '
        'MachineText
        '
        Me.MachineText.Location = New System.Drawing.Point(68, 202)
        Me.MachineText.MaxLength = 100
        Me.MachineText.Name = Global.Resources.CharTable.Decrypt(1261223324)
        Me.MachineText.Size = New System.Drawing.Size(169, 21)
        Me.MachineText.TabIndex = 1005
        Me.MachineText.Visible = False
        '
        'ActionButton
        '
        Me.ActionButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 9.0!, System.Drawing.FontStyle.Regular)
        Me.ActionButton.Location = New System.Drawing.Point(4, 122)
        Me.ActionButton.Name = Global.Resources.StringDecoder.GetString(1261223306)
        Me.ActionButton.Size = New System.Drawing.Size(195, 18)
        Me.ActionButton.TabIndex = 19
        Me.ActionButton.Text = Global.[Shared].StringDecoder3.DecodeString(490694766)
        '
        'GrabCountText
        '
        Me.GrabCountText.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GrabCountText.Location = New System.Drawing.Point(202, 121)
        Me.GrabCountText.MaxLength = 3
        Me.GrabCountText.Multiline = True
        Me.GrabCountText.Name = Global.Resources.StringDecoder2.Decode(1261223320)
        Me.GrabCountText.Size = New System.Drawing.Size(36, 20)
        Me.GrabCountText.TabIndex = 20
        Me.GrabCountText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GrabCountText.WordWrap = False
        '
        'MachineCombo
        '
        Me.MachineCombo.Location = New System.Drawing.Point(68, 202)
        Me.MachineCombo.Name = Global.Resources.StringDecoder.GetString(1261223317)
        Me.MachineCombo.Size = New System.Drawing.Size(169, 22)
        Me.MachineCombo.TabIndex = 22
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(197, 102)
        Me.NameLabel.Name = Global.Resources.StringDecoder3.GetString(1261223326)
        Me.NameLabel.Size = New System.Drawing.Size(38, 20)
        Me.NameLabel.Text = Global.Resources.CharTable.Decrypt(1261223109)
        '
        'EmailLabel
        '
        Me.EmailLabel.Location = New System.Drawing.Point(89, 4)
        Me.EmailLabel.Name = Global.Resources.StringDecoder2.Decode(1261223323)
        Me.EmailLabel.Size = New System.Drawing.Size(148, 16)
        Me.EmailLabel.Text = Global.Resources.StringDecoder3.GetString(1261223166)
        '
        'PhoneLabel
        '
        Me.PhoneLabel.Location = New System.Drawing.Point(48, 4)
        Me.PhoneLabel.Name = Global.Resources.StringDecoder.GetString(1261223206)
        Me.PhoneLabel.Size = New System.Drawing.Size(49, 16)
        Me.PhoneLabel.Text = Global.Resources.StringDecoder2.Decode(1261223007)
        '
        'LabText
        '
        Me.LabText.Location = New System.Drawing.Point(68, 221)
        Me.LabText.MaxLength = 100
        Me.LabText.Name = Global.[Shared].StringDecoder2.DecodeString(490694728)
        Me.LabText.Size = New System.Drawing.Size(169, 21)
        Me.LabText.TabIndex = 1006
        Me.LabText.Visible = False
        '
        'LabCombo
        '
        Me.LabCombo.Location = New System.Drawing.Point(68, 221)
        Me.LabCombo.Name = Global.[Shared].StringDecoder.Decode(490694786)
        Me.LabCombo.Size = New System.Drawing.Size(169, 22)
        Me.LabCombo.TabIndex = 23
        '
        'RegionLabel
        '
        Me.RegionLabel.Location = New System.Drawing.Point(4, 224)
        Me.RegionLabel.Name = Global.Resources.StringDecoder2.Decode(1261223322)
        Me.RegionLabel.Size = New System.Drawing.Size(43, 20)
        Me.RegionLabel.Text = Global.[Shared].StringDecoder.Decode(490694757)
        '
        'AddressLabel
        '
        Me.AddressLabel.Location = New System.Drawing.Point(164, 165)
        Me.AddressLabel.Name = Global.[Shared].StringDecoder.Decode(490694756)
        Me.AddressLabel.Size = New System.Drawing.Size(71, 20)
        Me.AddressLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223309)
        '
        'PostalCodeLabel
        '
        Me.PostalCodeLabel.Location = New System.Drawing.Point(170, 145)
        Me.PostalCodeLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223308)
        Me.PostalCodeLabel.Size = New System.Drawing.Size(65, 20)
        Me.PostalCodeLabel.Text = Global.Resources.StringDecoder.GetString(1261223316)
        '
        'FlowText
        '
        Me.FlowText.Location = New System.Drawing.Point(109, 143)
        Me.FlowText.MaxLength = 4
        Me.FlowText.Multiline = True
        Me.FlowText.Name = Global.Resources.StringDecoder3.GetString(1261223321)
        Me.FlowText.Size = New System.Drawing.Size(53, 21)
        Me.FlowText.TabIndex = 21
        Me.FlowText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CityLabel
        '
        Me.CityLabel.Location = New System.Drawing.Point(4, 145)
        Me.CityLabel.Name = Global.Resources.StringDecoder3.GetString(1261223320)
        Me.CityLabel.Size = New System.Drawing.Size(99, 21)
        Me.CityLabel.Text = Global.Resources.CharTable.Decrypt(1261223327)
        '
        'StateLabel
        '
        Me.StateLabel.Location = New System.Drawing.Point(4, 204)
        Me.StateLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694731)
        Me.StateLabel.Size = New System.Drawing.Size(66, 21)
        Me.StateLabel.Text = Global.Resources.StringDecoder3.GetString(1261223323)
        '
        'CountryLabel
        '
        Me.CountryLabel.BackColor = System.Drawing.Color.White
        Me.CountryLabel.Location = New System.Drawing.Point(161, 82)
        Me.CountryLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694730)
        Me.CountryLabel.Size = New System.Drawing.Size(35, 18)
        Me.CountryLabel.Text = Global.Resources.StringDecoder3.GetString(1261223005)
        Me.CountryLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(197, 82)
        Me.NoteLabel.Name = Global.Resources.CharTable.Decrypt(1261223326)
        Me.NoteLabel.Size = New System.Drawing.Size(38, 20)
        Me.NoteLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695142)
        '
        'ActionDateLabel
        '
        Me.ActionDateLabel.Location = New System.Drawing.Point(4, 82)
        Me.ActionDateLabel.Name = Global.[Shared].StringDecoder.Decode(490694759)
        Me.ActionDateLabel.Size = New System.Drawing.Size(187, 21)
        Me.ActionDateLabel.Text = Global.Resources.CharTable.Decrypt(1261223321)
        '
        'TimeLabel
        '
        Me.TimeLabel.BackColor = System.Drawing.Color.White
        Me.TimeLabel.Location = New System.Drawing.Point(161, 62)
        Me.TimeLabel.Name = Global.Resources.StringDecoder3.GetString(1261223322)
        Me.TimeLabel.Size = New System.Drawing.Size(35, 18)
        Me.TimeLabel.Text = Global.Resources.CharTable.Decrypt(1261223109)
        Me.TimeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(197, 62)
        Me.TotalLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490694761)
        Me.TotalLabel.Size = New System.Drawing.Size(31, 20)
        Me.TotalLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694725)
        '
        'TaxLabel
        '
        Me.TaxLabel.Location = New System.Drawing.Point(4, 62)
        Me.TaxLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261222960)
        Me.TaxLabel.Size = New System.Drawing.Size(165, 21)
        Me.TaxLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694760)
        '
        'DiscountLabel
        '
        Me.DiscountLabel.BackColor = System.Drawing.Color.White
        Me.DiscountLabel.Location = New System.Drawing.Point(161, 42)
        Me.DiscountLabel.Name = Global.Resources.CharTable.Decrypt(1261223320)
        Me.DiscountLabel.Size = New System.Drawing.Size(35, 18)
        Me.DiscountLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695142)
        Me.DiscountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ShippingLabel
        '
        Me.ShippingLabel.Location = New System.Drawing.Point(197, 42)
        Me.ShippingLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694724)
        Me.ShippingLabel.Size = New System.Drawing.Size(31, 20)
        Me.ShippingLabel.Text = Global.Resources.StringDecoder3.GetString(1261223235)
        '
        'GrandTotalLabel
        '
        Me.GrandTotalLabel.Location = New System.Drawing.Point(4, 42)
        Me.GrandTotalLabel.Name = Global.Resources.StringDecoder.GetString(1261223072)
        Me.GrandTotalLabel.Size = New System.Drawing.Size(187, 21)
        Me.GrandTotalLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694727)
        '
        'ActionStatusLabel
        '
        Me.ActionStatusLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 9.0!, System.Drawing.FontStyle.Bold)
        Me.ActionStatusLabel.Location = New System.Drawing.Point(4, 24)
        Me.ActionStatusLabel.Name = Global.Resources.StringDecoder2.Decode(1261222957)
        Me.ActionStatusLabel.Size = New System.Drawing.Size(143, 20)
        Me.ActionStatusLabel.Text = Global.Resources.StringDecoder3.GetString(1261223333)
        '
        'HintLabel
        '
        Me.HintLabel.Location = New System.Drawing.Point(25, 4)
        Me.HintLabel.Name = Global.Resources.StringDecoder.GetString(1261223319)
        Me.HintLabel.Size = New System.Drawing.Size(25, 16)
        Me.HintLabel.Text = Global.Resources.StringDecoder2.Decode(1261223313)
        '
        'WarningLabel
        '
        Me.WarningLabel.Location = New System.Drawing.Point(4, 4)
        Me.WarningLabel.Name = Global.Resources.StringDecoder2.Decode(1261223333)
        Me.WarningLabel.Size = New System.Drawing.Size(25, 16)
        Me.WarningLabel.Text = Global.[Shared].StringDecoder.Decode(490694747)
        '
        'ErrorLabel
        '
        Me.ErrorLabel.BackColor = System.Drawing.Color.White
        Me.ErrorLabel.Location = New System.Drawing.Point(140, 102)
        Me.ErrorLabel.Name = Global.Resources.StringDecoder2.Decode(1261223332)
        Me.ErrorLabel.Size = New System.Drawing.Size(56, 18)
        Me.ErrorLabel.Text = Global.[Shared].StringDecoder.Decode(490695074)
        Me.ErrorLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ResultLabel
        '
        Me.ResultLabel.BackColor = System.Drawing.Color.White
        Me.ResultLabel.Location = New System.Drawing.Point(109, 165)
        Me.ResultLabel.Name = Global.Resources.StringDecoder3.GetString(1261223332)
        Me.ResultLabel.Size = New System.Drawing.Size(53, 18)
        Me.ResultLabel.Text = Global.Resources.CharTable.Decrypt(1261223109)
        Me.ResultLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Location = New System.Drawing.Point(4, 102)
        Me.SummaryLabel.Name = Global.Resources.StringDecoder3.GetString(1261222992)
        Me.SummaryLabel.Size = New System.Drawing.Size(187, 21)
        Me.SummaryLabel.Text = Global.[Shared].StringDecoder.Decode(490694758)
        '
        'DetailLabel
        '
        Me.DetailLabel.Location = New System.Drawing.Point(4, 165)
        Me.DetailLabel.Name = Global.Resources.StringDecoder.GetString(1261223318)
        Me.DetailLabel.Size = New System.Drawing.Size(99, 21)
        Me.DetailLabel.Text = Global.Resources.StringDecoder2.Decode(1261223335)
        '
        'FooterLabel
        '
        Me.FooterLabel.Location = New System.Drawing.Point(4, 186)
        Me.FooterLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261222957)
        Me.FooterLabel.Size = New System.Drawing.Size(195, 21)
        Me.FooterLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694763)
        '
        'ThirdTabPage
        '
        Me.ThirdTabPage.Controls.Add(Me.CommentPanel)
        Me.ThirdTabPage.Location = New System.Drawing.Point(0, 0)
        Me.ThirdTabPage.Name = Global.Resources.StringDecoder2.Decode(1261223334)
        Me.ThirdTabPage.Size = New System.Drawing.Size(232, 242)
        Me.ThirdTabPage.Text = Global.Resources.StringDecoder2.Decode(1261223329)
        '
        'CommentPanel
        '
        Me.CommentPanel.Controls.Add(Me.CommentTextBox)
        Me.CommentPanel.Controls.Add(Me.CommentTitleLabel)
        Me.CommentPanel.Controls.Add(Me.ProductLabel)
        Me.CommentPanel.Controls.Add(Me.ActivityListBox)
        Me.CommentPanel.Controls.Add(Me.ClearButton)
        Me.CommentPanel.Controls.Add(Me.CommentCaptionLabel)
        Me.CommentPanel.Controls.Add(Me.PriceLabel)
        Me.CommentPanel.Controls.Add(Me.BatchLabel)
        Me.CommentPanel.Controls.Add(Me.PlanLabel)
        Me.CommentPanel.Controls.Add(Me.DateLabel)
        Me.CommentPanel.Location = New System.Drawing.Point(0, 0)
        Me.CommentPanel.Name = Global.Resources.StringDecoder.GetString(1261223313)
        Me.CommentPanel.Size = New System.Drawing.Size(240, 245)
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(4, 62)
        Me.CommentTextBox.MaxLength = 250
        Me.CommentTextBox.Name = Global.Resources.CharTable.Decrypt(1261223323)
        Me.CommentTextBox.Size = New System.Drawing.Size(233, 21)
        Me.CommentTextBox.TabIndex = 24
        '
        'CommentTitleLabel
        '
        Me.CommentTitleLabel.Location = New System.Drawing.Point(89, 4)
        Me.CommentTitleLabel.Name = Global.[Shared].StringDecoder.Decode(490694753)
        Me.CommentTitleLabel.Size = New System.Drawing.Size(148, 20)
        Me.CommentTitleLabel.Text = Global.Resources.CharTable.Decrypt(1261223023)
        '
        'ProductLabel
        '
        Me.ProductLabel.Location = New System.Drawing.Point(48, 4)
        Me.ProductLabel.Name = Global.Resources.StringDecoder2.Decode(1261223328)
        Me.ProductLabel.Size = New System.Drawing.Size(49, 16)
        Me.ProductLabel.Text = Global.[Shared].StringDecoder.Decode(490694924)
        '
        'ActivityListBox
        '
        Me.ActivityListBox.Location = New System.Drawing.Point(4, 128)
        Me.ActivityListBox.Name = Global.Resources.StringDecoder.GetString(1261223312)
        Me.ActivityListBox.Size = New System.Drawing.Size(233, 114)
        Me.ActivityListBox.TabIndex = 26
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(4, 89)
        Me.ClearButton.Name = Global.[Shared].StringDecoder3.DecodeString(490694762)
        Me.ClearButton.Size = New System.Drawing.Size(233, 20)
        Me.ClearButton.TabIndex = 25
        Me.ClearButton.Text = Global.[Shared].StringDecryptor.DecodeString(1261223311)
        '
        'CommentCaptionLabel
        '
        Me.CommentCaptionLabel.Location = New System.Drawing.Point(4, 45)
        Me.CommentCaptionLabel.Name = Global.Resources.StringDecoder3.GetString(1261223335)
        Me.CommentCaptionLabel.Size = New System.Drawing.Size(229, 20)
        Me.CommentCaptionLabel.Text = Global.[Shared].StringDecoder.Decode(490694752)
        '
        'PriceLabel
        '
        Me.PriceLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 9.0!, System.Drawing.FontStyle.Bold)
        Me.PriceLabel.Location = New System.Drawing.Point(4, 24)
        Me.PriceLabel.Name = Global.Resources.CharTable.Decrypt(1261223322)
        Me.PriceLabel.Size = New System.Drawing.Size(131, 20)
        Me.PriceLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223310)
        '
        'BatchLabel
        '
        Me.BatchLabel.Location = New System.Drawing.Point(4, 112)
        Me.BatchLabel.Name = Global.Resources.StringDecoder3.GetString(1261223334)
        Me.BatchLabel.Size = New System.Drawing.Size(229, 20)
        Me.BatchLabel.Text = Global.[Shared].StringDecoder.Decode(490694755)
        '
        'PlanLabel
        '
        Me.PlanLabel.Location = New System.Drawing.Point(25, 4)
        Me.PlanLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694726)
        Me.PlanLabel.Size = New System.Drawing.Size(25, 16)
        Me.PlanLabel.Text = Global.Resources.StringDecoder3.GetString(1261223329)
        '
        'DateLabel
        '
        Me.DateLabel.Location = New System.Drawing.Point(4, 4)
        Me.DateLabel.Name = Global.Resources.StringDecoder3.GetString(1261223328)
        Me.DateLabel.Size = New System.Drawing.Size(25, 16)
        Me.DateLabel.Text = Global.Resources.CharTable.Decrypt(1261223333)
        '
        'FourthTabPage
        '
        Me.FourthTabPage.Controls.Add(Me.FirstPanel)
        Me.FourthTabPage.Location = New System.Drawing.Point(0, 0)
        Me.FourthTabPage.Name = Global.Resources.StringDecoder.GetString(1261223315)
        Me.FourthTabPage.Size = New System.Drawing.Size(232, 242)
        Me.FourthTabPage.Text = Global.Resources.StringDecoder.GetString(1261223314)
        '
        'FirstPanel
        '
        Me.FirstPanel.Controls.Add(Me.TwelfthLabel)
        Me.FirstPanel.Controls.Add(Me.ThirteenthLabel)
        Me.FirstPanel.Controls.Add(Me.TenthTextBox)
        Me.FirstPanel.Controls.Add(Me.FourteenthLabel)
        Me.FirstPanel.Controls.Add(Me.FifteenthLabel)
        Me.FirstPanel.Controls.Add(Me.SixteenthLabel)
        Me.FirstPanel.Controls.Add(Me.SeventeenthLabel)
        Me.FirstPanel.Location = New System.Drawing.Point(0, 0)
        Me.FirstPanel.Name = Global.Resources.CharTable.Decrypt(1261223332)
        Me.FirstPanel.Size = New System.Drawing.Size(237, 245)
        '
        'TwelfthLabel
        '
        Me.TwelfthLabel.Location = New System.Drawing.Point(89, 4)
        Me.TwelfthLabel.Name = Global.Resources.CharTable.Decrypt(1261223335)
        Me.TwelfthLabel.Size = New System.Drawing.Size(144, 16)
        Me.TwelfthLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223009)
        '
        'ThirteenthLabel
        '
        Me.ThirteenthLabel.Location = New System.Drawing.Point(48, 4)
        Me.ThirteenthLabel.Name = Global.Resources.StringDecoder3.GetString(1261223331)
        Me.ThirteenthLabel.Size = New System.Drawing.Size(49, 16)
        Me.ThirteenthLabel.Text = Global.Resources.CharTable.Decrypt(1261223173)
        '
        'TenthTextBox
        '
        Me.TenthTextBox.Location = New System.Drawing.Point(4, 59)
        Me.TenthTextBox.MaxLength = 512
        Me.TenthTextBox.Multiline = True
        Me.TenthTextBox.Name = Global.Resources.StringDecoder.GetString(1261223325)
        Me.TenthTextBox.Size = New System.Drawing.Size(220, 184)
        Me.TenthTextBox.TabIndex = 27
        '
        'FourteenthLabel
        '
        Me.FourteenthLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecryptor.DecodeString(1261223138), 9.0!, System.Drawing.FontStyle.Bold)
        Me.FourteenthLabel.Location = New System.Drawing.Point(4, 24)
        Me.FourteenthLabel.Name = Global.Resources.StringDecoder2.Decode(1261222970)
        Me.FourteenthLabel.Size = New System.Drawing.Size(131, 20)
        Me.FourteenthLabel.Text = Global.Resources.StringDecoder3.GetString(1261223330)
        '
        'FifteenthLabel
        '
        Me.FifteenthLabel.Location = New System.Drawing.Point(25, 4)
        Me.FifteenthLabel.Name = Global.Resources.StringDecoder.GetString(1261223324)
        Me.FifteenthLabel.Size = New System.Drawing.Size(25, 16)
        Me.FifteenthLabel.Text = Global.Resources.StringDecoder2.Decode(1261223313)
        '
        'SixteenthLabel
        '
        Me.SixteenthLabel.Location = New System.Drawing.Point(4, 4)
        Me.SixteenthLabel.Name = Global.Resources.StringDecoder2.Decode(1261223331)
        Me.SixteenthLabel.Size = New System.Drawing.Size(25, 16)
        Me.SixteenthLabel.Text = Global.[Shared].StringDecoder.Decode(490694747)
        '
        'SeventeenthLabel
        '
        Me.SeventeenthLabel.Location = New System.Drawing.Point(4, 42)
        Me.SeventeenthLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694721)
        Me.SeventeenthLabel.Size = New System.Drawing.Size(227, 21)
        Me.SeventeenthLabel.Text = Global.Resources.StringDecoder2.Decode(1261223330)
        '
        'BatchPlanForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ContentPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = Global.Resources.CharTable.Decrypt(1261223334)
        Me.Text = Global.[Shared].StringDecoder2.DecodeString(490694720)
        Me.ContentPanel.ResumeLayout(False)
        Me.MainTabs.ResumeLayout(False)
        Me.FirstTab.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.FooterPanel.ResumeLayout(False)
        Me.SecondTab.ResumeLayout(False)
        Me.DetailPanel.ResumeLayout(False)
        Me.FirstTabPage.ResumeLayout(False)
        Me.SecondPanel.ResumeLayout(False)
        Me.SecondTabPage.ResumeLayout(False)
        Me.ActionPanel.ResumeLayout(False)
        Me.ThirdTabPage.ResumeLayout(False)
        Me.CommentPanel.ResumeLayout(False)
        Me.FourthTabPage.ResumeLayout(False)
        Me.FirstPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents FirstTab As System.Windows.Forms.TabPage
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents Label01 As System.Windows.Forms.Label
    Friend WithEvents Label02 As System.Windows.Forms.Label
    Friend WithEvents Label03 As System.Windows.Forms.Label
    Friend WithEvents Label04 As System.Windows.Forms.Label
    Friend WithEvents Label05 As System.Windows.Forms.Label
    Friend WithEvents Label06 As System.Windows.Forms.Label
    Friend WithEvents Label07 As System.Windows.Forms.Label
    Friend WithEvents Label08 As System.Windows.Forms.Label
    Friend WithEvents Label09 As System.Windows.Forms.Label
    Friend WithEvents SecondTab As System.Windows.Forms.TabPage
    Friend WithEvents DetailPanel As System.Windows.Forms.Panel
    Friend WithEvents FifthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents SecondHiddenTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirdHiddenTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstHiddenTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents EleventhLabel As System.Windows.Forms.Label
    Friend WithEvents SixthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SeventhTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EighthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NinthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents FirstTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SecondPanel As System.Windows.Forms.Panel
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents EighteenthLabel As System.Windows.Forms.Label
    Friend WithEvents NineteenthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentiethLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFirstLabel As System.Windows.Forms.Label
    Friend WithEvents TwentySecondLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents SecondTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ActionPanel As System.Windows.Forms.Panel
    Friend WithEvents ActionButton As System.Windows.Forms.Button
    Friend WithEvents GrabCountText As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents LabText As System.Windows.Forms.TextBox
    Friend WithEvents LabCombo As System.Windows.Forms.ComboBox
    Friend WithEvents RegionLabel As System.Windows.Forms.Label
    Friend WithEvents AddressLabel As System.Windows.Forms.Label
    Friend WithEvents PostalCodeLabel As System.Windows.Forms.Label
    Friend WithEvents FlowText As System.Windows.Forms.TextBox
    Friend WithEvents CityLabel As System.Windows.Forms.Label
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents ActionDateLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents ShippingLabel As System.Windows.Forms.Label
    Friend WithEvents GrandTotalLabel As System.Windows.Forms.Label
    Friend WithEvents ActionStatusLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents ResultLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents DetailLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdTabPage As System.Windows.Forms.TabPage
    Friend WithEvents CommentPanel As System.Windows.Forms.Panel
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CommentTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ProductLabel As System.Windows.Forms.Label
    Friend WithEvents ActivityListBox As System.Windows.Forms.ListBox
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents CommentCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PriceLabel As System.Windows.Forms.Label
    Friend WithEvents FourthTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FirstPanel As System.Windows.Forms.Panel
    Friend WithEvents TwelfthLabel As System.Windows.Forms.Label
    Friend WithEvents ThirteenthLabel As System.Windows.Forms.Label
    Friend WithEvents TenthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FourteenthLabel As System.Windows.Forms.Label
    Friend WithEvents FifteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SixteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventeenthLabel As System.Windows.Forms.Label
    Friend WithEvents EntryInputPanel As Microsoft.WindowsCE.Forms.InputPanel
End Class
End Namespace
