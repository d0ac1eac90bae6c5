' Builds the whole user interface of a Windows CE inspection form, including the two-item menu,
' the four-page tab control and every child control on those pages. Controls are created first,
' then layout is suspended on each container, then each control is configured and added to its
' parent, and finally layout is resumed from the innermost panels out to the form. Each tab page
' holds a single panel that carries that page's controls. On the second page several hidden
' editors share one position, so only the editor that is made visible shows there. Every
' WithEvents field stays Nothing until InitializeComponent has run.
Namespace EvraNo
Partial Public Class AsbestosInspectionForm
    Inherits System.Windows.Forms.Form

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me._mainMenu = New System.Windows.Forms.MainMenu
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem
        Me.HeaderPanel = New System.Windows.Forms.Panel
        Me.MainTabs = New System.Windows.Forms.TabControl
        Me.FirstTab = New System.Windows.Forms.TabPage
        Me.FooterPanel = New System.Windows.Forms.Panel
        Me.SidePanel = New System.Windows.Forms.Panel
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.EtagePlusMinButton = New System.Windows.Forms.Button
        Me.AddressBox = New System.Windows.Forms.TextBox
        Me.PhoneBox = New System.Windows.Forms.TextBox
        Me.PhoneLabel = New System.Windows.Forms.Label
        Me.EmailLabel = New System.Windows.Forms.Label
        Me.RegionBox = New System.Windows.Forms.ComboBox
        Me.RegionLabel = New System.Windows.Forms.Label
        Me.EmailBox = New System.Windows.Forms.TextBox
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.SubmitButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.ItemList = New System.Windows.Forms.ListBox
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.CategoryBox = New System.Windows.Forms.ComboBox
        Me.NameBox = New System.Windows.Forms.TextBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.SecondTab = New System.Windows.Forms.TabPage
        Me.DetailPanel = New System.Windows.Forms.Panel
        Me.DiversenButton = New System.Windows.Forms.Button
        Me.MateriaalIdComboBox = New System.Windows.Forms.ComboBox
        Me.Tab2MateriaalNaamTextBox = New System.Windows.Forms.TextBox
        Me.GetLabel11 = New System.Windows.Forms.Label
        Me.GetLabel12 = New System.Windows.Forms.Label
        Me.DiversenComboBox = New System.Windows.Forms.ComboBox
        Me.RemoveMiscItemButton = New System.Windows.Forms.Button
        Me.MiscItemActionButton = New System.Windows.Forms.Button
        Me.Tab2ToonMateriaalDetailsCheckBox = New System.Windows.Forms.CheckBox
        Me.ToelichtingTextBox = New System.Windows.Forms.TextBox
        Me.GetAfmetingPerStukEenheidTextBox = New System.Windows.Forms.TextBox
        Me.GetAfmetingPerStukEenheidComboBox = New System.Windows.Forms.ComboBox
        Me.GetAfmetingPerStukTextBox = New System.Windows.Forms.TextBox
        Me.MeetmethodeComboBox = New System.Windows.Forms.ComboBox
        Me.ConditieComboBox = New System.Windows.Forms.ComboBox
        Me.TypeBox = New System.Windows.Forms.ComboBox
        Me.BindingComboBox = New System.Windows.Forms.ComboBox
        Me.QuantityUnitComboBox = New System.Windows.Forms.ComboBox
        Me.QuantityTextBox = New System.Windows.Forms.TextBox
        Me.AttachedTextBox = New System.Windows.Forms.TextBox
        Me.QuantityUnitTextBox = New System.Windows.Forms.TextBox
        Me.MaterialComboBox = New System.Windows.Forms.ComboBox
        Me.SpaceDetailComboBox = New System.Windows.Forms.ComboBox
        Me.MaterialDetailsListBox = New System.Windows.Forms.ListBox
        Me.MaterialTextBox = New System.Windows.Forms.TextBox
        Me.SpaceDetailTextBox = New System.Windows.Forms.TextBox
        Me.Tab2SpaceNameLabel = New System.Windows.Forms.Label
        Me.Tab2InspectionIdLabel = New System.Windows.Forms.Label
        Me.GetLabelSlot3 = New System.Windows.Forms.Label
        Me.GetLabelSlot4 = New System.Windows.Forms.Label
        Me.GetLabel51 = New System.Windows.Forms.Label
        Me.GetTextFromTab1Label = New System.Windows.Forms.Label
        Me.ThirdTab = New System.Windows.Forms.TabPage
        Me.ButtonPanel = New System.Windows.Forms.Panel
        Me.SpaceMaterialsListBox = New System.Windows.Forms.ListBox
        Me.GetLabelSlot5 = New System.Windows.Forms.Label
        Me.SavedBarcodesListBox = New System.Windows.Forms.ListBox
        Me.LabTextBox = New System.Windows.Forms.TextBox
        Me.SaveSampleButton = New System.Windows.Forms.Button
        Me.SendToLabButton = New System.Windows.Forms.Button
        Me.LabBarcodesListBox = New System.Windows.Forms.ListBox
        Me.BarcodeTextBox = New System.Windows.Forms.TextBox
        Me.GetLabelSlot6 = New System.Windows.Forms.Label
        Me.LabComboBox = New System.Windows.Forms.ComboBox
        Me.GetLabelSlot7 = New System.Windows.Forms.Label
        Me.GetLabelSlot8 = New System.Windows.Forms.Label
        Me.GetLabelSlot9 = New System.Windows.Forms.Label
        Me.GetLabelSlot10 = New System.Windows.Forms.Label
        Me.GetLabelSlot11 = New System.Windows.Forms.Label
        Me.FourthTab = New System.Windows.Forms.TabPage
        Me.StatusPanel = New System.Windows.Forms.Panel
        Me.SoftInput = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.BarcodeScanCompletedTimer = New System.Windows.Forms.Timer
        Me.HeaderPanel.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.FirstTab.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.SidePanel.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.SecondTab.SuspendLayout()
        Me.DetailPanel.SuspendLayout()
        Me.ThirdTab.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.FourthTab.SuspendLayout()
        Me.StatusPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.SaveMenuItem)
        Me._mainMenu.MenuItems.Add(Me.ExitMenuItem)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Text = Global.Resources.StringDecoder.GetString(1261223483)
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Text = Global.Resources.CharTable.Decrypt(1261223123)
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.MainTabs)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = Global.[Shared].StringDecoder2.DecodeString(490695044)
        Me.HeaderPanel.Size = New System.Drawing.Size(240, 268)
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.FirstTab)
        Me.MainTabs.Controls.Add(Me.SecondTab)
        Me.MainTabs.Controls.Add(Me.ThirdTab)
        Me.MainTabs.Controls.Add(Me.FourthTab)
        Me.MainTabs.Location = New System.Drawing.Point(0, 0)
        Me.MainTabs.Name = Global.Resources.StringDecoder.GetString(1261223111)
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(240, 268)
        Me.MainTabs.TabIndex = 1
        '
        'FirstTab
        '
        Me.FirstTab.Controls.Add(Me.FooterPanel)
        Me.FirstTab.Location = New System.Drawing.Point(0, 0)
        Me.FirstTab.Name = Global.Resources.StringDecoder.GetString(1261223110)
        Me.FirstTab.Size = New System.Drawing.Size(240, 245)
        Me.FirstTab.Text = Global.Resources.StringDecoder.GetString(1261223482)
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.SidePanel)
        Me.FooterPanel.Location = New System.Drawing.Point(0, 0)
        Me.FooterPanel.Name = Global.Resources.StringDecoder3.GetString(1261223482)
        Me.FooterPanel.Size = New System.Drawing.Size(240, 245)
        '
        'SidePanel
        '
        Me.SidePanel.Controls.Add(Me.ContentPanel)
        Me.SidePanel.Location = New System.Drawing.Point(0, 0)
        Me.SidePanel.Name = Global.[Shared].StringDecoder2.DecodeString(490695657)
        Me.SidePanel.Size = New System.Drawing.Size(240, 245)
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.EtagePlusMinButton)
        Me.ContentPanel.Controls.Add(Me.AddressBox)
        Me.ContentPanel.Controls.Add(Me.PhoneBox)
        Me.ContentPanel.Controls.Add(Me.PhoneLabel)
        Me.ContentPanel.Controls.Add(Me.EmailLabel)
        Me.ContentPanel.Controls.Add(Me.RegionBox)
        Me.ContentPanel.Controls.Add(Me.RegionLabel)
        Me.ContentPanel.Controls.Add(Me.EmailBox)
        Me.ContentPanel.Controls.Add(Me.NoteLabel)
        Me.ContentPanel.Controls.Add(Me.SubmitButton)
        Me.ContentPanel.Controls.Add(Me.CancelButton)
        Me.ContentPanel.Controls.Add(Me.ItemList)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel)
        Me.ContentPanel.Controls.Add(Me.CategoryBox)
        Me.ContentPanel.Controls.Add(Me.NameBox)
        Me.ContentPanel.Controls.Add(Me.TitleLabel)
        Me.ContentPanel.Controls.Add(Me.StatusLabel)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = Global.[Shared].StringDecoder3.DecodeString(490694749)
        Me.ContentPanel.Size = New System.Drawing.Size(240, 245)
        '
        'EtagePlusMinButton
        '
        Me.EtagePlusMinButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 9.0!, System.Drawing.FontStyle.Regular)
        Me.EtagePlusMinButton.Location = New System.Drawing.Point(100, 85)
        Me.EtagePlusMinButton.Name = Global.Resources.StringDecoder.GetString(1261223621)
        Me.EtagePlusMinButton.Size = New System.Drawing.Size(15, 21)
        Me.EtagePlusMinButton.TabIndex = 1022
        Me.EtagePlusMinButton.Text = Global.[Shared].StringDecoder3.DecodeString(490694700)
        '
        'AddressBox
        '
        Me.AddressBox.Location = New System.Drawing.Point(114, 85)
        Me.AddressBox.MaxLength = 3
        Me.AddressBox.Name = Global.Resources.StringDecoder2.Decode(1261223641)
        Me.AddressBox.Size = New System.Drawing.Size(34, 21)
        Me.AddressBox.TabIndex = 1013
        '
        'PhoneBox
        '
        Me.PhoneBox.Location = New System.Drawing.Point(100, 65)
        Me.PhoneBox.MaxLength = 100
        Me.PhoneBox.Name = Global.[Shared].StringDecoder.Decode(490695449)
        Me.PhoneBox.Size = New System.Drawing.Size(133, 21)
        Me.PhoneBox.TabIndex = 1012
        '
        'PhoneLabel
        '
        Me.PhoneLabel.Location = New System.Drawing.Point(3, 68)
        Me.PhoneLabel.Name = Global.Resources.StringDecoder2.Decode(1261223126)
        Me.PhoneLabel.Size = New System.Drawing.Size(147, 20)
        Me.PhoneLabel.Text = Global.Resources.StringDecoder3.GetString(1261223621)
        '
        'EmailLabel
        '
        Me.EmailLabel.Location = New System.Drawing.Point(3, 88)
        Me.EmailLabel.Name = Global.Resources.StringDecoder.GetString(1261223018)
        Me.EmailLabel.Size = New System.Drawing.Size(91, 21)
        Me.EmailLabel.Text = Global.Resources.StringDecoder2.Decode(1261223640)
        '
        'RegionBox
        '
        Me.RegionBox.Location = New System.Drawing.Point(100, 46)
        Me.RegionBox.Name = Global.[Shared].StringDecoder.Decode(490695448)
        Me.RegionBox.Size = New System.Drawing.Size(133, 22)
        Me.RegionBox.TabIndex = 1011
        '
        'RegionLabel
        '
        Me.RegionLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder2.Decode(1261222988), 9.0!, System.Drawing.FontStyle.Bold)
        Me.RegionLabel.Location = New System.Drawing.Point(3, 26)
        Me.RegionLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223088)
        Me.RegionLabel.Size = New System.Drawing.Size(210, 20)
        Me.RegionLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695453)
        '
        'EmailBox
        '
        Me.EmailBox.Location = New System.Drawing.Point(100, 46)
        Me.EmailBox.MaxLength = 100
        Me.EmailBox.Name = Global.[Shared].StringDecoder3.DecodeString(490695452)
        Me.EmailBox.Size = New System.Drawing.Size(133, 21)
        Me.EmailBox.TabIndex = 1017
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(3, 47)
        Me.NoteLabel.Name = Global.Resources.CharTable.Decrypt(1261223022)
        Me.NoteLabel.Size = New System.Drawing.Size(112, 21)
        Me.NoteLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695455)
        '
        'SubmitButton
        '
        Me.SubmitButton.Location = New System.Drawing.Point(125, 223)
        Me.SubmitButton.Name = Global.Resources.StringDecoder.GetString(1261223620)
        Me.SubmitButton.Size = New System.Drawing.Size(112, 19)
        Me.SubmitButton.TabIndex = 12
        Me.SubmitButton.Text = Global.Resources.StringDecoder.GetString(1261223194)
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(3, 223)
        Me.CancelButton.Name = Global.[Shared].StringDecoder.Decode(490695451)
        Me.CancelButton.Size = New System.Drawing.Size(112, 19)
        Me.CancelButton.TabIndex = 11
        Me.CancelButton.Text = Global.[Shared].StringDecoder.Decode(490694889)
        '
        'ItemList
        '
        Me.ItemList.Location = New System.Drawing.Point(3, 133)
        Me.ItemList.Name = Global.Resources.StringDecoder.GetString(1261223623)
        Me.ItemList.Size = New System.Drawing.Size(234, 86)
        Me.ItemList.TabIndex = 10
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 9.0!, System.Drawing.FontStyle.Bold)
        Me.CaptionLabel.Location = New System.Drawing.Point(3, 117)
        Me.CaptionLabel.Name = Global.Resources.StringDecoder3.GetString(1261223620)
        Me.CaptionLabel.Size = New System.Drawing.Size(160, 21)
        Me.CaptionLabel.Text = Global.[Shared].StringDecoder.Decode(490695450)
        '
        'CategoryBox
        '
        Me.CategoryBox.Location = New System.Drawing.Point(18, 3)
        Me.CategoryBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695656)
        Me.CategoryBox.Size = New System.Drawing.Size(93, 22)
        Me.CategoryBox.TabIndex = 5
        '
        'NameBox
        '
        Me.NameBox.Location = New System.Drawing.Point(154, 3)
        Me.NameBox.MaxLength = 100
        Me.NameBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694896)
        Me.NameBox.Size = New System.Drawing.Size(82, 21)
        Me.NameBox.TabIndex = 6
        Me.NameBox.Text = Global.[Shared].StringDecoder.Decode(490695445)
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(114, 5)
        Me.TitleLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490695659)
        Me.TitleLabel.Size = New System.Drawing.Size(49, 21)
        Me.TitleLabel.Text = Global.Resources.StringDecoder3.GetString(1261222994)
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(3, 4)
        Me.StatusLabel.Name = Global.Resources.StringDecoder3.GetString(1261223092)
        Me.StatusLabel.Size = New System.Drawing.Size(61, 21)
        Me.StatusLabel.Text = Global.Resources.CharTable.Decrypt(1261223623)
        '
        'SecondTab
        '
        Me.SecondTab.Controls.Add(Me.DetailPanel)
        Me.SecondTab.Location = New System.Drawing.Point(0, 0)
        Me.SecondTab.Name = Global.Resources.StringDecoder.GetString(1261223622)
        Me.SecondTab.Size = New System.Drawing.Size(232, 242)
        Me.SecondTab.Text = Global.Resources.StringDecoder.GetString(1261223617)
        '
        'DetailPanel
        '
        Me.DetailPanel.Controls.Add(Me.DiversenButton)
        Me.DetailPanel.Controls.Add(Me.MateriaalIdComboBox)
        Me.DetailPanel.Controls.Add(Me.Tab2MateriaalNaamTextBox)
        Me.DetailPanel.Controls.Add(Me.GetLabel11)
        Me.DetailPanel.Controls.Add(Me.GetLabel12)
        Me.DetailPanel.Controls.Add(Me.DiversenComboBox)
        Me.DetailPanel.Controls.Add(Me.RemoveMiscItemButton)
        Me.DetailPanel.Controls.Add(Me.MiscItemActionButton)
        Me.DetailPanel.Controls.Add(Me.Tab2ToonMateriaalDetailsCheckBox)
        Me.DetailPanel.Controls.Add(Me.ToelichtingTextBox)
        Me.DetailPanel.Controls.Add(Me.GetAfmetingPerStukEenheidTextBox)
        Me.DetailPanel.Controls.Add(Me.GetAfmetingPerStukEenheidComboBox)
        Me.DetailPanel.Controls.Add(Me.GetAfmetingPerStukTextBox)
        Me.DetailPanel.Controls.Add(Me.MeetmethodeComboBox)
        Me.DetailPanel.Controls.Add(Me.ConditieComboBox)
        Me.DetailPanel.Controls.Add(Me.TypeBox)
        Me.DetailPanel.Controls.Add(Me.BindingComboBox)
        Me.DetailPanel.Controls.Add(Me.QuantityUnitComboBox)
        Me.DetailPanel.Controls.Add(Me.QuantityTextBox)
        Me.DetailPanel.Controls.Add(Me.AttachedTextBox)
        Me.DetailPanel.Controls.Add(Me.QuantityUnitTextBox)
        Me.DetailPanel.Controls.Add(Me.MaterialComboBox)
        Me.DetailPanel.Controls.Add(Me.SpaceDetailComboBox)
        Me.DetailPanel.Controls.Add(Me.MaterialDetailsListBox)
        Me.DetailPanel.Controls.Add(Me.MaterialTextBox)
        Me.DetailPanel.Controls.Add(Me.SpaceDetailTextBox)
        Me.DetailPanel.Controls.Add(Me.Tab2SpaceNameLabel)
        Me.DetailPanel.Controls.Add(Me.Tab2InspectionIdLabel)
        Me.DetailPanel.Controls.Add(Me.GetLabelSlot3)
        Me.DetailPanel.Controls.Add(Me.GetLabelSlot4)
        Me.DetailPanel.Controls.Add(Me.GetLabel51)
        Me.DetailPanel.Controls.Add(Me.GetTextFromTab1Label)
        Me.DetailPanel.Location = New System.Drawing.Point(0, 0)
        Me.DetailPanel.Name = Global.Resources.StringDecoder.GetString(1261223616)
        Me.DetailPanel.Size = New System.Drawing.Size(240, 245)
        '
        'DiversenButton
        '
        Me.DiversenButton.Location = New System.Drawing.Point(7, 59)
        Me.DiversenButton.Name = Global.Resources.StringDecoder.GetString(1261223619)
        Me.DiversenButton.Size = New System.Drawing.Size(75, 17)
        Me.DiversenButton.TabIndex = 1080
        Me.DiversenButton.Text = Global.[Shared].StringDecoder3.DecodeString(490695454)
        '
        'MateriaalIdComboBox
        '
        Me.MateriaalIdComboBox.Location = New System.Drawing.Point(64, 36)
        Me.MateriaalIdComboBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695658)
        Me.MateriaalIdComboBox.Size = New System.Drawing.Size(46, 22)
        Me.MateriaalIdComboBox.TabIndex = 1114
        '
        'Tab2MateriaalNaamTextBox
        '
        Me.Tab2MateriaalNaamTextBox.Location = New System.Drawing.Point(160, 36)
        Me.Tab2MateriaalNaamTextBox.MaxLength = 100
        Me.Tab2MateriaalNaamTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223643)
        Me.Tab2MateriaalNaamTextBox.Size = New System.Drawing.Size(72, 21)
        Me.Tab2MateriaalNaamTextBox.TabIndex = 1105
        '
        'GetLabel11
        '
        Me.GetLabel11.Location = New System.Drawing.Point(3, 40)
        Me.GetLabel11.Name = Global.[Shared].StringDecoder2.DecodeString(490695155)
        Me.GetLabel11.Size = New System.Drawing.Size(67, 21)
        Me.GetLabel11.Text = Global.Resources.StringDecoder3.GetString(1261223623)
        '
        'GetLabel12
        '
        Me.GetLabel12.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 9.0!, System.Drawing.FontStyle.Bold)
        Me.GetLabel12.Location = New System.Drawing.Point(4, 19)
        Me.GetLabel12.Name = Global.[Shared].StringDecoder.Decode(490694935)
        Me.GetLabel12.Size = New System.Drawing.Size(204, 21)
        Me.GetLabel12.Text = Global.Resources.CharTable.Decrypt(1261223622)
        '
        'DiversenComboBox
        '
        Me.DiversenComboBox.Location = New System.Drawing.Point(111, 56)
        Me.DiversenComboBox.Name = Global.[Shared].StringDecoder3.DecodeString(490695449)
        Me.DiversenComboBox.Size = New System.Drawing.Size(121, 22)
        Me.DiversenComboBox.TabIndex = 1081
        '
        'RemoveMiscItemButton
        '
        Me.RemoveMiscItemButton.Location = New System.Drawing.Point(124, 223)
        Me.RemoveMiscItemButton.Name = Global.Resources.StringDecoder2.Decode(1261223642)
        Me.RemoveMiscItemButton.Size = New System.Drawing.Size(112, 19)
        Me.RemoveMiscItemButton.TabIndex = 1056
        Me.RemoveMiscItemButton.Text = Global.[Shared].StringDecoder2.DecodeString(490694904)
        '
        'MiscItemActionButton
        '
        Me.MiscItemActionButton.Location = New System.Drawing.Point(2, 223)
        Me.MiscItemActionButton.Name = Global.Resources.CharTable.Decrypt(1261223617)
        Me.MiscItemActionButton.Size = New System.Drawing.Size(112, 19)
        Me.MiscItemActionButton.TabIndex = 1055
        Me.MiscItemActionButton.Text = Global.[Shared].StringDecoder.Decode(490694889)
        '
        'Tab2ToonMateriaalDetailsCheckBox
        '
        Me.Tab2ToonMateriaalDetailsCheckBox.Location = New System.Drawing.Point(8, 223)
        Me.Tab2ToonMateriaalDetailsCheckBox.Name = Global.Resources.StringDecoder.GetString(1261223618)
        Me.Tab2ToonMateriaalDetailsCheckBox.Size = New System.Drawing.Size(225, 20)
        Me.Tab2ToonMateriaalDetailsCheckBox.TabIndex = 1100
        Me.Tab2ToonMateriaalDetailsCheckBox.Text = Global.[Shared].StringDecryptor.DecodeString(1261223471)
        Me.Tab2ToonMateriaalDetailsCheckBox.Visible = False
        '
        'ToelichtingTextBox
        '
        Me.ToelichtingTextBox.Location = New System.Drawing.Point(3, 107)
        Me.ToelichtingTextBox.MaxLength = 1000
        Me.ToelichtingTextBox.Multiline = True
        Me.ToelichtingTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223653)
        Me.ToelichtingTextBox.Size = New System.Drawing.Size(233, 114)
        Me.ToelichtingTextBox.TabIndex = 1099
        Me.ToelichtingTextBox.Visible = False
        '
        'GetAfmetingPerStukEenheidTextBox
        '
        Me.GetAfmetingPerStukEenheidTextBox.Location = New System.Drawing.Point(176, 78)
        Me.GetAfmetingPerStukEenheidTextBox.Multiline = True
        Me.GetAfmetingPerStukEenheidTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223470)
        Me.GetAfmetingPerStukEenheidTextBox.Size = New System.Drawing.Size(56, 20)
        Me.GetAfmetingPerStukEenheidTextBox.TabIndex = 1092
        Me.GetAfmetingPerStukEenheidTextBox.Visible = False
        '
        'GetAfmetingPerStukEenheidComboBox
        '
        Me.GetAfmetingPerStukEenheidComboBox.Location = New System.Drawing.Point(176, 78)
        Me.GetAfmetingPerStukEenheidComboBox.Name = Global.Resources.StringDecoder2.Decode(1261223652)
        Me.GetAfmetingPerStukEenheidComboBox.Size = New System.Drawing.Size(56, 22)
        Me.GetAfmetingPerStukEenheidComboBox.TabIndex = 1091
        Me.GetAfmetingPerStukEenheidComboBox.Visible = False
        '
        'GetAfmetingPerStukTextBox
        '
        Me.GetAfmetingPerStukTextBox.Location = New System.Drawing.Point(111, 75)
        Me.GetAfmetingPerStukTextBox.Multiline = True
        Me.GetAfmetingPerStukTextBox.Name = Global.Resources.StringDecoder.GetString(1261223629)
        Me.GetAfmetingPerStukTextBox.Size = New System.Drawing.Size(61, 20)
        Me.GetAfmetingPerStukTextBox.TabIndex = 1090
        Me.GetAfmetingPerStukTextBox.Visible = False
        '
        'MeetmethodeComboBox
        '
        Me.MeetmethodeComboBox.Location = New System.Drawing.Point(111, 75)
        Me.MeetmethodeComboBox.Name = Global.Resources.CharTable.Decrypt(1261223616)
        Me.MeetmethodeComboBox.Size = New System.Drawing.Size(121, 22)
        Me.MeetmethodeComboBox.TabIndex = 1089
        Me.MeetmethodeComboBox.Visible = False
        '
        'ConditieComboBox
        '
        Me.ConditieComboBox.Location = New System.Drawing.Point(111, 75)
        Me.ConditieComboBox.Name = Global.Resources.StringDecoder2.Decode(1261223655)
        Me.ConditieComboBox.Size = New System.Drawing.Size(121, 22)
        Me.ConditieComboBox.TabIndex = 1073
        Me.ConditieComboBox.Visible = False
        '
        'TypeBox
        '
        Me.TypeBox.Location = New System.Drawing.Point(111, 75)
        Me.TypeBox.Name = Global.[Shared].StringDecoder3.DecodeString(490695448)
        Me.TypeBox.Size = New System.Drawing.Size(121, 22)
        Me.TypeBox.TabIndex = 1054
        Me.TypeBox.Visible = False
        '
        'BindingComboBox
        '
        Me.BindingComboBox.Location = New System.Drawing.Point(111, 75)
        Me.BindingComboBox.Name = Global.[Shared].StringDecoder.Decode(490695444)
        Me.BindingComboBox.Size = New System.Drawing.Size(121, 22)
        Me.BindingComboBox.TabIndex = 1053
        Me.BindingComboBox.Visible = False
        '
        'QuantityUnitComboBox
        '
        Me.QuantityUnitComboBox.Location = New System.Drawing.Point(176, 75)
        Me.QuantityUnitComboBox.Name = Global.Resources.StringDecoder.GetString(1261223628)
        Me.QuantityUnitComboBox.Size = New System.Drawing.Size(56, 22)
        Me.QuantityUnitComboBox.TabIndex = 1051
        Me.QuantityUnitComboBox.Visible = False
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(111, 75)
        Me.QuantityTextBox.Multiline = True
        Me.QuantityTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223465)
        Me.QuantityTextBox.Size = New System.Drawing.Size(61, 20)
        Me.QuantityTextBox.TabIndex = 1052
        Me.QuantityTextBox.Visible = False
        '
        'AttachedTextBox
        '
        Me.AttachedTextBox.Location = New System.Drawing.Point(111, 78)
        Me.AttachedTextBox.Multiline = True
        Me.AttachedTextBox.Name = Global.[Shared].StringDecoder.Decode(490695447)
        Me.AttachedTextBox.Size = New System.Drawing.Size(121, 20)
        Me.AttachedTextBox.TabIndex = 1061
        Me.AttachedTextBox.Visible = False
        '
        'QuantityUnitTextBox
        '
        Me.QuantityUnitTextBox.Location = New System.Drawing.Point(176, 75)
        Me.QuantityUnitTextBox.Multiline = True
        Me.QuantityUnitTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695653)
        Me.QuantityUnitTextBox.Size = New System.Drawing.Size(56, 20)
        Me.QuantityUnitTextBox.TabIndex = 1060
        Me.QuantityUnitTextBox.Visible = False
        '
        'MaterialComboBox
        '
        Me.MaterialComboBox.Location = New System.Drawing.Point(111, 75)
        Me.MaterialComboBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223416)
        Me.MaterialComboBox.Size = New System.Drawing.Size(121, 22)
        Me.MaterialComboBox.TabIndex = 1050
        Me.MaterialComboBox.Visible = False
        '
        'SpaceDetailComboBox
        '
        Me.SpaceDetailComboBox.Location = New System.Drawing.Point(111, 75)
        Me.SpaceDetailComboBox.Name = Global.Resources.StringDecoder3.GetString(1261223622)
        Me.SpaceDetailComboBox.Size = New System.Drawing.Size(121, 22)
        Me.SpaceDetailComboBox.TabIndex = 1049
        Me.SpaceDetailComboBox.Visible = False
        '
        'MaterialDetailsListBox
        '
        Me.MaterialDetailsListBox.Location = New System.Drawing.Point(3, 105)
        Me.MaterialDetailsListBox.Name = Global.Resources.StringDecoder3.GetString(1261223617)
        Me.MaterialDetailsListBox.Size = New System.Drawing.Size(232, 114)
        Me.MaterialDetailsListBox.TabIndex = 1057
        '
        'MaterialTextBox
        '
        Me.MaterialTextBox.Location = New System.Drawing.Point(111, 77)
        Me.MaterialTextBox.Multiline = True
        Me.MaterialTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694743)
        Me.MaterialTextBox.Size = New System.Drawing.Size(121, 20)
        Me.MaterialTextBox.TabIndex = 1059
        Me.MaterialTextBox.Visible = False
        '
        'SpaceDetailTextBox
        '
        Me.SpaceDetailTextBox.Location = New System.Drawing.Point(111, 59)
        Me.SpaceDetailTextBox.Multiline = True
        Me.SpaceDetailTextBox.Name = Global.Resources.CharTable.Decrypt(1261223619)
        Me.SpaceDetailTextBox.Size = New System.Drawing.Size(121, 20)
        Me.SpaceDetailTextBox.TabIndex = 1058
        Me.SpaceDetailTextBox.Visible = False
        '
        'Tab2SpaceNameLabel
        '
        Me.Tab2SpaceNameLabel.Location = New System.Drawing.Point(114, 2)
        Me.Tab2SpaceNameLabel.Name = Global.Resources.CharTable.Decrypt(1261223618)
        Me.Tab2SpaceNameLabel.Size = New System.Drawing.Size(122, 21)
        Me.Tab2SpaceNameLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695451)
        '
        'Tab2InspectionIdLabel
        '
        Me.Tab2InspectionIdLabel.Location = New System.Drawing.Point(39, 2)
        Me.Tab2InspectionIdLabel.Name = Global.[Shared].StringDecoder.Decode(490695446)
        Me.Tab2InspectionIdLabel.Size = New System.Drawing.Size(23, 21)
        Me.Tab2InspectionIdLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223232)
        '
        'GetLabelSlot3
        '
        Me.GetLabelSlot3.Location = New System.Drawing.Point(65, 2)
        Me.GetLabelSlot3.Name = Global.Resources.StringDecoder3.GetString(1261223175)
        Me.GetLabelSlot3.Size = New System.Drawing.Size(50, 21)
        Me.GetLabelSlot3.Text = Global.Resources.CharTable.Decrypt(1261223629)
        '
        'GetLabelSlot4
        '
        Me.GetLabelSlot4.Location = New System.Drawing.Point(3, 2)
        Me.GetLabelSlot4.Name = Global.Resources.CharTable.Decrypt(1261223272)
        Me.GetLabelSlot4.Size = New System.Drawing.Size(67, 21)
        Me.GetLabelSlot4.Text = Global.[Shared].StringDecoder3.DecodeString(490695450)
        '
        'GetLabel51
        '
        Me.GetLabel51.Location = New System.Drawing.Point(118, 39)
        Me.GetLabel51.Name = Global.[Shared].StringDecoder2.DecodeString(490695652)
        Me.GetLabel51.Size = New System.Drawing.Size(49, 21)
        Me.GetLabel51.Text = Global.Resources.StringDecoder3.GetString(1261222994)
        '
        'GetTextFromTab1Label
        '
        Me.GetTextFromTab1Label.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 7.0!, System.Drawing.FontStyle.Bold)
        Me.GetTextFromTab1Label.Location = New System.Drawing.Point(3, 95)
        Me.GetTextFromTab1Label.Name = Global.[Shared].StringDecoder.Decode(490695441)
        Me.GetTextFromTab1Label.Size = New System.Drawing.Size(224, 21)
        Me.GetTextFromTab1Label.Text = Global.Resources.CharTable.Decrypt(1261223628)
        '
        'ThirdTab
        '
        Me.ThirdTab.Controls.Add(Me.ButtonPanel)
        Me.ThirdTab.Location = New System.Drawing.Point(0, 0)
        Me.ThirdTab.Name = Global.Resources.StringDecoder.GetString(1261223201)
        Me.ThirdTab.Size = New System.Drawing.Size(240, 245)
        Me.ThirdTab.Text = Global.Resources.StringDecoder.GetString(1261223200)
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.SpaceMaterialsListBox)
        Me.ButtonPanel.Controls.Add(Me.GetLabelSlot5)
        Me.ButtonPanel.Controls.Add(Me.SavedBarcodesListBox)
        Me.ButtonPanel.Controls.Add(Me.LabTextBox)
        Me.ButtonPanel.Controls.Add(Me.SaveSampleButton)
        Me.ButtonPanel.Controls.Add(Me.SendToLabButton)
        Me.ButtonPanel.Controls.Add(Me.LabBarcodesListBox)
        Me.ButtonPanel.Controls.Add(Me.BarcodeTextBox)
        Me.ButtonPanel.Controls.Add(Me.GetLabelSlot6)
        Me.ButtonPanel.Controls.Add(Me.LabComboBox)
        Me.ButtonPanel.Controls.Add(Me.GetLabelSlot7)
        Me.ButtonPanel.Controls.Add(Me.GetLabelSlot8)
        Me.ButtonPanel.Controls.Add(Me.GetLabelSlot9)
        Me.ButtonPanel.Controls.Add(Me.GetLabelSlot10)
        Me.ButtonPanel.Controls.Add(Me.GetLabelSlot11)
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPanel.Name = Global.Resources.CharTable.Decrypt(1261223177)
        Me.ButtonPanel.Size = New System.Drawing.Size(240, 245)
        '
        'SpaceMaterialsListBox
        '
        Me.SpaceMaterialsListBox.Items.Add(Global.[Shared].StringDecryptor.DecodeString(1261223464))
        Me.SpaceMaterialsListBox.Location = New System.Drawing.Point(3, 32)
        Me.SpaceMaterialsListBox.Name = Global.Resources.StringDecoder3.GetString(1261223616)
        Me.SpaceMaterialsListBox.Size = New System.Drawing.Size(233, 72)
        Me.SpaceMaterialsListBox.TabIndex = 2007
        '
        'GetLabelSlot5
        '
        Me.GetLabelSlot5.Location = New System.Drawing.Point(3, 17)
        Me.GetLabelSlot5.Name = Global.[Shared].StringDecoder2.DecodeString(490694794)
        Me.GetLabelSlot5.Size = New System.Drawing.Size(144, 20)
        Me.GetLabelSlot5.Text = Global.Resources.StringDecoder2.Decode(1261223654)
        '
        'SavedBarcodesListBox
        '
        Me.SavedBarcodesListBox.Location = New System.Drawing.Point(126, 175)
        Me.SavedBarcodesListBox.Name = Global.Resources.StringDecoder3.GetString(1261223619)
        Me.SavedBarcodesListBox.Size = New System.Drawing.Size(109, 44)
        Me.SavedBarcodesListBox.TabIndex = 2013
        '
        'LabTextBox
        '
        Me.LabTextBox.Location = New System.Drawing.Point(40, 222)
        Me.LabTextBox.MaxLength = 100
        Me.LabTextBox.Name = Global.[Shared].StringDecoder.Decode(490694885)
        Me.LabTextBox.Size = New System.Drawing.Size(180, 21)
        Me.LabTextBox.TabIndex = 2015
        Me.LabTextBox.Visible = False
        '
        'SaveSampleButton
        '
        Me.SaveSampleButton.Location = New System.Drawing.Point(126, 152)
        Me.SaveSampleButton.Name = Global.[Shared].StringDecoder3.DecodeString(490695012)
        Me.SaveSampleButton.Size = New System.Drawing.Size(109, 20)
        Me.SaveSampleButton.TabIndex = 2011
        Me.SaveSampleButton.Text = Global.[Shared].StringDecryptor.DecodeString(1261223537)
        '
        'SendToLabButton
        '
        Me.SendToLabButton.Location = New System.Drawing.Point(6, 152)
        Me.SendToLabButton.Name = Global.Resources.StringDecoder2.Decode(1261223177)
        Me.SendToLabButton.Size = New System.Drawing.Size(109, 20)
        Me.SendToLabButton.TabIndex = 2010
        Me.SendToLabButton.Text = Global.[Shared].StringDecoder2.DecodeString(490694834)
        '
        'LabBarcodesListBox
        '
        Me.LabBarcodesListBox.Location = New System.Drawing.Point(6, 175)
        Me.LabBarcodesListBox.Name = Global.Resources.CharTable.Decrypt(1261223631)
        Me.LabBarcodesListBox.Size = New System.Drawing.Size(109, 44)
        Me.LabBarcodesListBox.TabIndex = 2012
        '
        'BarcodeTextBox
        '
        Me.BarcodeTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490695658), 14.0!, System.Drawing.FontStyle.Bold)
        Me.BarcodeTextBox.Location = New System.Drawing.Point(5, 121)
        Me.BarcodeTextBox.MaxLength = 100
        Me.BarcodeTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223467)
        Me.BarcodeTextBox.Size = New System.Drawing.Size(229, 28)
        Me.BarcodeTextBox.TabIndex = 2008
        '
        'GetLabelSlot6
        '
        Me.GetLabelSlot6.Location = New System.Drawing.Point(5, 105)
        Me.GetLabelSlot6.Name = Global.[Shared].StringDecoder.Decode(490694740)
        Me.GetLabelSlot6.Size = New System.Drawing.Size(152, 21)
        Me.GetLabelSlot6.Text = Global.Resources.CharTable.Decrypt(1261223179)
        '
        'LabComboBox
        '
        Me.LabComboBox.Location = New System.Drawing.Point(40, 222)
        Me.LabComboBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223196)
        Me.LabComboBox.Size = New System.Drawing.Size(180, 22)
        Me.LabComboBox.TabIndex = 2014
        '
        'GetLabelSlot7
        '
        Me.GetLabelSlot7.Location = New System.Drawing.Point(5, 223)
        Me.GetLabelSlot7.Name = Global.Resources.StringDecoder3.GetString(1261222987)
        Me.GetLabelSlot7.Size = New System.Drawing.Size(43, 21)
        Me.GetLabelSlot7.Text = Global.Resources.CharTable.Decrypt(1261223630)
        '
        'GetLabelSlot8
        '
        Me.GetLabelSlot8.Location = New System.Drawing.Point(159, 1)
        Me.GetLabelSlot8.Name = Global.[Shared].StringDecoder2.DecodeString(490695655)
        Me.GetLabelSlot8.Size = New System.Drawing.Size(79, 21)
        Me.GetLabelSlot8.Text = Global.Resources.StringDecoder3.GetString(1261223166)
        '
        'GetLabelSlot9
        '
        Me.GetLabelSlot9.Location = New System.Drawing.Point(116, 1)
        Me.GetLabelSlot9.Name = Global.Resources.StringDecoder.GetString(1261223079)
        Me.GetLabelSlot9.Size = New System.Drawing.Size(59, 21)
        Me.GetLabelSlot9.Text = Global.Resources.StringDecoder2.Decode(1261223007)
        '
        'GetLabelSlot10
        '
        Me.GetLabelSlot10.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 9.0!, System.Drawing.FontStyle.Bold)
        Me.GetLabelSlot10.Location = New System.Drawing.Point(58, 1)
        Me.GetLabelSlot10.Name = Global.Resources.StringDecoder3.GetString(1261223618)
        Me.GetLabelSlot10.Size = New System.Drawing.Size(23, 21)
        Me.GetLabelSlot10.Text = Global.Resources.CharTable.Decrypt(1261223164)
        '
        'GetLabelSlot11
        '
        Me.GetLabelSlot11.Location = New System.Drawing.Point(3, 1)
        Me.GetLabelSlot11.Name = Global.Resources.CharTable.Decrypt(1261223625)
        Me.GetLabelSlot11.Size = New System.Drawing.Size(70, 21)
        Me.GetLabelSlot11.Text = Global.[Shared].StringDecoder3.DecodeString(490695445)
        '
        'FourthTab
        '
        Me.FourthTab.Controls.Add(Me.StatusPanel)
        Me.FourthTab.Location = New System.Drawing.Point(0, 0)
        Me.FourthTab.Name = Global.Resources.StringDecoder2.Decode(1261222947)
        Me.FourthTab.Size = New System.Drawing.Size(232, 242)
        Me.FourthTab.Text = Global.Resources.StringDecoder2.Decode(1261223649)
        '
        'StatusPanel
        '
        Me.StatusPanel.Location = New System.Drawing.Point(0, 0)
        Me.StatusPanel.Name = Global.Resources.StringDecoder2.Decode(1261223648)
        Me.StatusPanel.Size = New System.Drawing.Size(240, 245)
        '
        'AsbestosInspectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.HeaderPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = Global.Resources.StringDecoder.GetString(1261223631)
        Me.Text = Global.[Shared].StringDecoder.Decode(490695440)
        Me.HeaderPanel.ResumeLayout(False)
        Me.MainTabs.ResumeLayout(False)
        Me.FirstTab.ResumeLayout(False)
        Me.FooterPanel.ResumeLayout(False)
        Me.SidePanel.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        Me.SecondTab.ResumeLayout(False)
        Me.DetailPanel.ResumeLayout(False)
        Me.ThirdTab.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        Me.FourthTab.ResumeLayout(False)
        Me.StatusPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Docked to Fill, so it follows the 240x268 client area, while MainTabs inside it keeps a
    ''' fixed 240x268 size.
    ''' </summary>
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Pages are added in the order First, Second, Third, Fourth, and SelectedIndex 0 opens the
    ''' form on FirstTab.
    ''' </summary>
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents FirstTab As System.Windows.Forms.TabPage
    ''' <summary>
    ''' FooterPanel, SidePanel and ContentPanel are nested at the origin, each 240x245, and only
    ''' ContentPanel holds the first page's controls.
    ''' </summary>
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents SidePanel As System.Windows.Forms.Panel
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents EtagePlusMinButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Limited to three characters. It starts at x 114, one pixel inside EtagePlusMinButton, which
    ''' spans 100 to 115.
    ''' </summary>
    Friend WithEvents AddressBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents RegionBox As System.Windows.Forms.ComboBox
    Friend WithEvents RegionLabel As System.Windows.Forms.Label
    Friend WithEvents EmailBox As System.Windows.Forms.TextBox
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Shadows hides Form.CancelButton, so within this class Me.CancelButton means this button and
    ''' not the form's cancel-button property.
    ''' </summary>
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ItemList As System.Windows.Forms.ListBox
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryBox As System.Windows.Forms.ComboBox
    Friend WithEvents NameBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents SecondTab As System.Windows.Forms.TabPage
    Friend WithEvents DetailPanel As System.Windows.Forms.Panel
    Friend WithEvents DiversenButton As System.Windows.Forms.Button
    Friend WithEvents MateriaalIdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Tab2MateriaalNaamTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetLabel11 As System.Windows.Forms.Label
    Friend WithEvents GetLabel12 As System.Windows.Forms.Label
    Friend WithEvents DiversenComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RemoveMiscItemButton As System.Windows.Forms.Button
    Friend WithEvents MiscItemActionButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Created hidden on the bottom row at y 223. At 225 wide it would cover both misc-item buttons
    ''' on that row if shown.
    ''' </summary>
    Friend WithEvents Tab2ToonMateriaalDetailsCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Multiline and up to 1000 characters. It is hidden and covers almost the same area as
    ''' MaterialDetailsListBox, at (3,105) with size 232x114.
    ''' </summary>
    Friend WithEvents ToelichtingTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetAfmetingPerStukEenheidTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetAfmetingPerStukEenheidComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GetAfmetingPerStukTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MeetmethodeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ConditieComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TypeBox As System.Windows.Forms.ComboBox
    Friend WithEvents BindingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents QuantityUnitComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Paired with QuantityUnitComboBox: 111 + 61 = 172, then a 4-pixel gap to the unit box at 176,
    ''' which is 56 wide and ends at 232. The GetAfmetingPerStuk pair uses the same split.
    ''' </summary>
    Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AttachedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QuantityUnitTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This combo box, SpaceDetailComboBox, TypeBox, BindingComboBox, ConditieComboBox and
    ''' MeetmethodeComboBox all sit at (111,75), are 121 wide and start hidden.
    ''' </summary>
    Friend WithEvents MaterialComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SpaceDetailComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MaterialDetailsListBox As System.Windows.Forms.ListBox
    Friend WithEvents MaterialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SpaceDetailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Tab2SpaceNameLabel As System.Windows.Forms.Label
    Friend WithEvents Tab2InspectionIdLabel As System.Windows.Forms.Label
    Friend WithEvents GetLabelSlot3 As System.Windows.Forms.Label
    Friend WithEvents GetLabelSlot4 As System.Windows.Forms.Label
    Friend WithEvents GetLabel51 As System.Windows.Forms.Label
    Friend WithEvents GetTextFromTab1Label As System.Windows.Forms.Label
    Friend WithEvents ThirdTab As System.Windows.Forms.TabPage
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Starts with one item added at build time.
    ''' </summary>
    Friend WithEvents SpaceMaterialsListBox As System.Windows.Forms.ListBox
    Friend WithEvents GetLabelSlot5 As System.Windows.Forms.Label
    Friend WithEvents SavedBarcodesListBox As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Hidden and placed exactly over LabComboBox at (40,222), 180 wide, so only one of the two
    ''' inputs shows at a time.
    ''' </summary>
    Friend WithEvents LabTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveSampleButton As System.Windows.Forms.Button
    Friend WithEvents SendToLabButton As System.Windows.Forms.Button
    Friend WithEvents LabBarcodesListBox As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Uses a 14-point bold font, which makes it 28 pixels high, taller than the other 21-pixel
    ''' text boxes.
    ''' </summary>
    Friend WithEvents BarcodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GetLabelSlot6 As System.Windows.Forms.Label
    Friend WithEvents LabComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GetLabelSlot7 As System.Windows.Forms.Label
    Friend WithEvents GetLabelSlot8 As System.Windows.Forms.Label
    Friend WithEvents GetLabelSlot9 As System.Windows.Forms.Label
    Friend WithEvents GetLabelSlot10 As System.Windows.Forms.Label
    Friend WithEvents GetLabelSlot11 As System.Windows.Forms.Label
    Friend WithEvents FourthTab As System.Windows.Forms.TabPage
    ''' <summary>
    ''' No controls are added, so the fourth page starts out as an empty panel.
    ''' </summary>
    Friend WithEvents StatusPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Built with the _components container, which registers it there instead of adding it to any
    ''' panel.
    ''' </summary>
    Friend WithEvents SoftInput As Microsoft.WindowsCE.Forms.InputPanel
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can update the list
    ''' boxes and text boxes directly without marshalling.
    ''' </summary>
    Friend WithEvents BarcodeScanCompletedTimer As System.Windows.Forms.Timer

End Class
End Namespace
