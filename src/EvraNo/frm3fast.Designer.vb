Namespace EvraNo
Partial Class frm3fast
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer
    Private _mainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents FirstMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CommandsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ThirdMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FourthMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FirstPanel As System.Windows.Forms.Panel
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents FirstTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SecondPanel As System.Windows.Forms.Panel
    Friend WithEvents AddLevelButton As System.Windows.Forms.Button
    Friend WithEvents DrillingDetailsButton As System.Windows.Forms.Button
    Friend WithEvents MainListBox As System.Windows.Forms.ListBox
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents MainComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DrillingNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents SecondTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ThirdPanel As System.Windows.Forms.Panel
    Friend WithEvents SoilComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MedianCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LevelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DepthLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryBox As System.Windows.Forms.ComboBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MemoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DeleteItemButton As System.Windows.Forms.Button
    Friend WithEvents SecondaryButton As System.Windows.Forms.Button
    Friend WithEvents ItemList As System.Windows.Forms.ListBox
    Friend WithEvents SortBox As System.Windows.Forms.ComboBox
    Friend WithEvents FilterBox As System.Windows.Forms.ComboBox
    Friend WithEvents ModeBox As System.Windows.Forms.ComboBox
    Friend WithEvents RegionBox As System.Windows.Forms.ComboBox
    Friend WithEvents YearBox As System.Windows.Forms.ComboBox
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents TypeBox As System.Windows.Forms.ComboBox
    Friend WithEvents LevelBox As System.Windows.Forms.ComboBox
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents LoamTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClayTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PeatTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GravelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DepthToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DepthFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LoamLabel As System.Windows.Forms.Label
    Friend WithEvents ClayLabel As System.Windows.Forms.Label
    Friend WithEvents PeatLabel As System.Windows.Forms.Label
    Friend WithEvents GravelLabel As System.Windows.Forms.Label
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents DrillingNameLabel As System.Windows.Forms.Label
    Friend WithEvents ThirteenthLabel As System.Windows.Forms.Label
    Friend WithEvents LevelIdLabel As System.Windows.Forms.Label
    Friend WithEvents FifteenthLabel As System.Windows.Forms.Label
    Friend WithEvents DrillingIdLabel As System.Windows.Forms.Label
    Friend WithEvents SeventeenthLabel As System.Windows.Forms.Label
    Friend WithEvents NotesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ActiveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FourthPanel As System.Windows.Forms.Panel
    Friend WithEvents OptionList As System.Windows.Forms.ListBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DetailList As System.Windows.Forms.ListBox
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeepSampleButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents ChoiceList As System.Windows.Forms.ListBox
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents UnitBox As System.Windows.Forms.ComboBox
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents DetailsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me._mainMenu = New System.Windows.Forms.MainMenu
        Me.FirstMenuItem = New System.Windows.Forms.MenuItem
        Me.CommandsMenuItem = New System.Windows.Forms.MenuItem
        Me.ThirdMenuItem = New System.Windows.Forms.MenuItem
        Me.FourthMenuItem = New System.Windows.Forms.MenuItem
        Me.FirstPanel = New System.Windows.Forms.Panel
        Me.MainTabControl = New System.Windows.Forms.TabControl
        Me.FirstTabPage = New System.Windows.Forms.TabPage
        Me.SecondPanel = New System.Windows.Forms.Panel
        Me.AddLevelButton = New System.Windows.Forms.Button
        Me.DrillingDetailsButton = New System.Windows.Forms.Button
        Me.MainListBox = New System.Windows.Forms.ListBox
        Me.FirstLabel = New System.Windows.Forms.Label
        Me.MainComboBox = New System.Windows.Forms.ComboBox
        Me.DrillingNameTextBox = New System.Windows.Forms.TextBox
        Me.SecondLabel = New System.Windows.Forms.Label
        Me.ThirdLabel = New System.Windows.Forms.Label
        Me.SecondTabPage = New System.Windows.Forms.TabPage
        Me.ThirdPanel = New System.Windows.Forms.Panel
        Me.SoilComboBox = New System.Windows.Forms.ComboBox
        Me.MedianCaptionLabel = New System.Windows.Forms.Label
        Me.SummaryLabel = New System.Windows.Forms.Label
        Me.CommentTextBox = New System.Windows.Forms.TextBox
        Me.TypeComboBox = New System.Windows.Forms.ComboBox
        Me.LevelComboBox = New System.Windows.Forms.ComboBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.ModeComboBox = New System.Windows.Forms.ComboBox
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox
        Me.DepthLabel = New System.Windows.Forms.Label
        Me.CategoryBox = New System.Windows.Forms.ComboBox
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.MemoTextBox = New System.Windows.Forms.TextBox
        Me.DeleteItemButton = New System.Windows.Forms.Button
        Me.SecondaryButton = New System.Windows.Forms.Button
        Me.ItemList = New System.Windows.Forms.ListBox
        Me.SortBox = New System.Windows.Forms.ComboBox
        Me.FilterBox = New System.Windows.Forms.ComboBox
        Me.ModeBox = New System.Windows.Forms.ComboBox
        Me.RegionBox = New System.Windows.Forms.ComboBox
        Me.YearBox = New System.Windows.Forms.ComboBox
        Me.HintLabel = New System.Windows.Forms.Label
        Me.TypeBox = New System.Windows.Forms.ComboBox
        Me.LevelBox = New System.Windows.Forms.ComboBox
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.LoamTextBox = New System.Windows.Forms.TextBox
        Me.ClayTextBox = New System.Windows.Forms.TextBox
        Me.PeatTextBox = New System.Windows.Forms.TextBox
        Me.GravelTextBox = New System.Windows.Forms.TextBox
        Me.DepthToTextBox = New System.Windows.Forms.TextBox
        Me.DepthFromTextBox = New System.Windows.Forms.TextBox
        Me.LoamLabel = New System.Windows.Forms.Label
        Me.ClayLabel = New System.Windows.Forms.Label
        Me.PeatLabel = New System.Windows.Forms.Label
        Me.GravelLabel = New System.Windows.Forms.Label
        Me.EighthLabel = New System.Windows.Forms.Label
        Me.NinthLabel = New System.Windows.Forms.Label
        Me.TenthLabel = New System.Windows.Forms.Label
        Me.DrillingNameLabel = New System.Windows.Forms.Label
        Me.ThirteenthLabel = New System.Windows.Forms.Label
        Me.LevelIdLabel = New System.Windows.Forms.Label
        Me.FifteenthLabel = New System.Windows.Forms.Label
        Me.DrillingIdLabel = New System.Windows.Forms.Label
        Me.SeventeenthLabel = New System.Windows.Forms.Label
        Me.NotesTextBox = New System.Windows.Forms.TextBox
        Me.ActiveCheckBox = New System.Windows.Forms.CheckBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.ThirdTabPage = New System.Windows.Forms.TabPage
        Me.FourthPanel = New System.Windows.Forms.Panel
        Me.OptionList = New System.Windows.Forms.ListBox
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.DetailList = New System.Windows.Forms.ListBox
        Me.CodeTextBox = New System.Windows.Forms.TextBox
        Me.KeepSampleButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.ChoiceList = New System.Windows.Forms.ListBox
        Me.SearchTextBox = New System.Windows.Forms.TextBox
        Me.ErrorLabel = New System.Windows.Forms.Label
        Me.UnitBox = New System.Windows.Forms.ComboBox
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.FooterLabel = New System.Windows.Forms.Label
        Me.RemarksLabel = New System.Windows.Forms.Label
        Me.DetailsTabPage = New System.Windows.Forms.TabPage
        Me.RefreshTimer = New System.Windows.Forms.Timer
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.FirstPanel.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.FirstTabPage.SuspendLayout()
        Me.SecondPanel.SuspendLayout()
        Me.SecondTabPage.SuspendLayout()
        Me.ThirdPanel.SuspendLayout()
        Me.ThirdTabPage.SuspendLayout()
        Me.FourthPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.FirstMenuItem)
        Me._mainMenu.MenuItems.Add(Me.CommandsMenuItem)
        '
        'FirstMenuItem
        '
        Me.FirstMenuItem.Text = Global.My.Resources.mainForm.menuPalete
        '
        'CommandsMenuItem
        '
        Me.CommandsMenuItem.MenuItems.Add(Me.ThirdMenuItem)
        Me.CommandsMenuItem.Text = Global.My.Resources.mainForm.menuInfo
        '
        'ThirdMenuItem
        '
        Me.ThirdMenuItem.MenuItems.Add(Me.FourthMenuItem)
        Me.ThirdMenuItem.Text = Global.My.Resources.InfoHelp.menuInfoHelp
        '
        'FourthMenuItem
        '
        Me.FourthMenuItem.Text = Global.My.Resources.mainForm.menuInfoHelp
        '
        'FirstPanel
        '
        Me.FirstPanel.Controls.Add(Me.MainTabControl)
        Me.FirstPanel.Location = New System.Drawing.Point(0, 0)
        Me.FirstPanel.Name = "Panel1"
        Me.FirstPanel.Size = New System.Drawing.Size(240, 268)
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.FirstTabPage)
        Me.MainTabControl.Controls.Add(Me.SecondTabPage)
        Me.MainTabControl.Controls.Add(Me.ThirdTabPage)
        Me.MainTabControl.Controls.Add(Me.DetailsTabPage)
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.None
        Me.MainTabControl.Location = New System.Drawing.Point(0, 0)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(240, 268)
        Me.MainTabControl.TabIndex = 3
        '
        'FirstTabPage
        '
        Me.FirstTabPage.Controls.Add(Me.SecondPanel)
        Me.FirstTabPage.Location = New System.Drawing.Point(0, 0)
        Me.FirstTabPage.Name = "TabPage1"
        Me.FirstTabPage.Size = New System.Drawing.Size(240, 245)
        Me.FirstTabPage.Text = Global.My.Resources.frm3fast.categProd
        '
        'SecondPanel
        '
        Me.SecondPanel.Controls.Add(Me.AddLevelButton)
        Me.SecondPanel.Controls.Add(Me.DrillingDetailsButton)
        Me.SecondPanel.Controls.Add(Me.MainListBox)
        Me.SecondPanel.Controls.Add(Me.FirstLabel)
        Me.SecondPanel.Controls.Add(Me.MainComboBox)
        Me.SecondPanel.Controls.Add(Me.DrillingNameTextBox)
        Me.SecondPanel.Controls.Add(Me.SecondLabel)
        Me.SecondPanel.Controls.Add(Me.ThirdLabel)
        Me.SecondPanel.Location = New System.Drawing.Point(0, 0)
        Me.SecondPanel.Name = "Panel2"
        Me.SecondPanel.Size = New System.Drawing.Size(240, 245)
        '
        'AddLevelButton
        '
        Me.AddLevelButton.Location = New System.Drawing.Point(125, 222)
        Me.AddLevelButton.Name = "BtnRem"
        Me.AddLevelButton.Size = New System.Drawing.Size(112, 19)
        Me.AddLevelButton.TabIndex = 5
        Me.AddLevelButton.Text = Global.My.Resources.frm3fast.Remove
        '
        'DrillingDetailsButton
        '
        Me.DrillingDetailsButton.Location = New System.Drawing.Point(3, 222)
        Me.DrillingDetailsButton.Name = "BtnSave"
        Me.DrillingDetailsButton.Size = New System.Drawing.Size(112, 19)
        Me.DrillingDetailsButton.TabIndex = 4
        Me.DrillingDetailsButton.Text = Global.My.Resources.frm3fast.Save
        '
        'MainListBox
        '
        Me.MainListBox.Location = New System.Drawing.Point(3, 46)
        Me.MainListBox.Name = "LstBox"
        Me.MainListBox.Size = New System.Drawing.Size(234, 170)
        Me.MainListBox.TabIndex = 3
        '
        'FirstLabel
        '
        Me.FirstLabel.Location = New System.Drawing.Point(3, 28)
        Me.FirstLabel.Name = "LabCarCatgType"
        Me.FirstLabel.Size = New System.Drawing.Size(98, 21)
        Me.FirstLabel.Text = Global.My.Resources.frm3fast.prodCateg
        '
        'MainComboBox
        '
        Me.MainComboBox.Location = New System.Drawing.Point(18, 2)
        Me.MainComboBox.Name = "ComboCategList"
        Me.MainComboBox.Size = New System.Drawing.Size(93, 22)
        Me.MainComboBox.TabIndex = 1
        '
        'DrillingNameTextBox
        '
        Me.DrillingNameTextBox.Location = New System.Drawing.Point(154, 2)
        Me.DrillingNameTextBox.MaxLength = 100
        Me.DrillingNameTextBox.Name = "TextDescriere"
        Me.DrillingNameTextBox.Size = New System.Drawing.Size(82, 21)
        Me.DrillingNameTextBox.TabIndex = 2
        Me.DrillingNameTextBox.Text = Global.My.Resources.frm3fast.descriere
        '
        'SecondLabel
        '
        Me.SecondLabel.Location = New System.Drawing.Point(114, 4)
        Me.SecondLabel.Name = "Label2"
        Me.SecondLabel.Size = New System.Drawing.Size(49, 21)
        Me.SecondLabel.Text = Global.My.Resources.frm3fast.burg
        '
        'ThirdLabel
        '
        Me.ThirdLabel.Location = New System.Drawing.Point(3, 3)
        Me.ThirdLabel.Name = "Label1"
        Me.ThirdLabel.Size = New System.Drawing.Size(61, 21)
        Me.ThirdLabel.Text = Global.My.Resources.frm3fast.cod
        '
        'SecondTabPage
        '
        Me.SecondTabPage.Controls.Add(Me.ThirdPanel)
        Me.SecondTabPage.Location = New System.Drawing.Point(0, 0)
        Me.SecondTabPage.Name = "TabPage2"
        Me.SecondTabPage.Size = New System.Drawing.Size(240, 245)
        Me.SecondTabPage.Text = Global.My.Resources.frm3fast.unitProd
        '
        'ThirdPanel
        '
        Me.ThirdPanel.Controls.Add(Me.SoilComboBox)
        Me.ThirdPanel.Controls.Add(Me.MedianCaptionLabel)
        Me.ThirdPanel.Controls.Add(Me.SummaryLabel)
        Me.ThirdPanel.Controls.Add(Me.CommentTextBox)
        Me.ThirdPanel.Controls.Add(Me.TypeComboBox)
        Me.ThirdPanel.Controls.Add(Me.LevelComboBox)
        Me.ThirdPanel.Controls.Add(Me.SaveButton)
        Me.ThirdPanel.Controls.Add(Me.ModeComboBox)
        Me.ThirdPanel.Controls.Add(Me.EnableCheckBox)
        Me.ThirdPanel.Controls.Add(Me.DepthLabel)
        Me.ThirdPanel.Controls.Add(Me.CategoryBox)
        Me.ThirdPanel.Controls.Add(Me.NameTextBox)
        Me.ThirdPanel.Controls.Add(Me.MemoTextBox)
        Me.ThirdPanel.Controls.Add(Me.DeleteItemButton)
        Me.ThirdPanel.Controls.Add(Me.SecondaryButton)
        Me.ThirdPanel.Controls.Add(Me.ItemList)
        Me.ThirdPanel.Controls.Add(Me.SortBox)
        Me.ThirdPanel.Controls.Add(Me.FilterBox)
        Me.ThirdPanel.Controls.Add(Me.ModeBox)
        Me.ThirdPanel.Controls.Add(Me.RegionBox)
        Me.ThirdPanel.Controls.Add(Me.YearBox)
        Me.ThirdPanel.Controls.Add(Me.HintLabel)
        Me.ThirdPanel.Controls.Add(Me.TypeBox)
        Me.ThirdPanel.Controls.Add(Me.LevelBox)
        Me.ThirdPanel.Controls.Add(Me.NoteLabel)
        Me.ThirdPanel.Controls.Add(Me.LoamTextBox)
        Me.ThirdPanel.Controls.Add(Me.ClayTextBox)
        Me.ThirdPanel.Controls.Add(Me.PeatTextBox)
        Me.ThirdPanel.Controls.Add(Me.GravelTextBox)
        Me.ThirdPanel.Controls.Add(Me.DepthToTextBox)
        Me.ThirdPanel.Controls.Add(Me.DepthFromTextBox)
        Me.ThirdPanel.Controls.Add(Me.LoamLabel)
        Me.ThirdPanel.Controls.Add(Me.ClayLabel)
        Me.ThirdPanel.Controls.Add(Me.PeatLabel)
        Me.ThirdPanel.Controls.Add(Me.GravelLabel)
        Me.ThirdPanel.Controls.Add(Me.EighthLabel)
        Me.ThirdPanel.Controls.Add(Me.NinthLabel)
        Me.ThirdPanel.Controls.Add(Me.TenthLabel)
        Me.ThirdPanel.Controls.Add(Me.DrillingNameLabel)
        Me.ThirdPanel.Controls.Add(Me.ThirteenthLabel)
        Me.ThirdPanel.Controls.Add(Me.LevelIdLabel)
        Me.ThirdPanel.Controls.Add(Me.FifteenthLabel)
        Me.ThirdPanel.Controls.Add(Me.DrillingIdLabel)
        Me.ThirdPanel.Controls.Add(Me.SeventeenthLabel)
        Me.ThirdPanel.Controls.Add(Me.NotesTextBox)
        Me.ThirdPanel.Controls.Add(Me.ActiveCheckBox)
        Me.ThirdPanel.Controls.Add(Me.StatusLabel)
        Me.ThirdPanel.Location = New System.Drawing.Point(0, 0)
        Me.ThirdPanel.Name = "Panel5"
        Me.ThirdPanel.Size = New System.Drawing.Size(240, 245)
        '
        'SoilComboBox
        '
        Me.SoilComboBox.Location = New System.Drawing.Point(189, 44)
        Me.SoilComboBox.Name = "ComboDelBox"
        Me.SoilComboBox.Size = New System.Drawing.Size(46, 22)
        Me.SoilComboBox.TabIndex = 242
        Me.SoilComboBox.Visible = False
        '
        'MedianCaptionLabel
        '
        Me.MedianCaptionLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.DefaultFont, 8.0!, System.Drawing.FontStyle.Regular)
        Me.MedianCaptionLabel.Location = New System.Drawing.Point(191, 29)
        Me.MedianCaptionLabel.Name = "LabelNumBoxs"
        Me.MedianCaptionLabel.Size = New System.Drawing.Size(45, 14)
        Me.MedianCaptionLabel.Text = Global.My.Resources.InfoHelp.Text10
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.LabelFont, 8.0!, System.Drawing.FontStyle.Regular)
        Me.SummaryLabel.Location = New System.Drawing.Point(191, 16)
        Me.SummaryLabel.Name = "LabelSingle"
        Me.SummaryLabel.Size = New System.Drawing.Size(33, 13)
        Me.SummaryLabel.Text = Global.My.Resources.frm3fast._single
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(161, 124)
        Me.CommentTextBox.MaxLength = 100
        Me.CommentTextBox.Multiline = True
        Me.CommentTextBox.Name = "NumCartuse"
        Me.CommentTextBox.Size = New System.Drawing.Size(74, 20)
        Me.CommentTextBox.TabIndex = 223
        Me.CommentTextBox.Visible = False
        '
        'TypeComboBox
        '
        Me.TypeComboBox.Location = New System.Drawing.Point(152, 44)
        Me.TypeComboBox.Name = "ComboAssoc"
        Me.TypeComboBox.Size = New System.Drawing.Size(34, 22)
        Me.TypeComboBox.TabIndex = 9
        Me.TypeComboBox.Visible = False
        '
        'LevelComboBox
        '
        Me.LevelComboBox.Location = New System.Drawing.Point(115, 44)
        Me.LevelComboBox.Name = "ComboDeliveryType1"
        Me.LevelComboBox.Size = New System.Drawing.Size(34, 22)
        Me.LevelComboBox.TabIndex = 8
        Me.LevelComboBox.Visible = False
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(6, 106)
        Me.SaveButton.Name = "BtnDone"
        Me.SaveButton.Size = New System.Drawing.Size(75, 17)
        Me.SaveButton.TabIndex = 16
        Me.SaveButton.Text = Global.My.Resources.InfoHelp.Text11
        '
        'ModeComboBox
        '
        Me.ModeComboBox.Location = New System.Drawing.Point(73, 44)
        Me.ModeComboBox.Name = "ComboMonthUnits"
        Me.ModeComboBox.Size = New System.Drawing.Size(39, 22)
        Me.ModeComboBox.TabIndex = 7
        Me.ModeComboBox.Visible = False
        '
        'EnableCheckBox
        '
        Me.EnableCheckBox.Location = New System.Drawing.Point(104, 126)
        Me.EnableCheckBox.Name = "CheckBuy"
        Me.EnableCheckBox.Size = New System.Drawing.Size(27, 20)
        Me.EnableCheckBox.TabIndex = 21
        Me.EnableCheckBox.Visible = False
        '
        'DepthLabel
        '
        Me.DepthLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.labeFont, 8.0!, System.Drawing.FontStyle.Regular)
        Me.DepthLabel.Location = New System.Drawing.Point(74, 29)
        Me.DepthLabel.Name = "LabelUnitsMeasure"
        Me.DepthLabel.Size = New System.Drawing.Size(110, 21)
        Me.DepthLabel.Text = Global.My.Resources.frm3fast.UnitsMeasureMain
        Me.DepthLabel.Visible = False
        '
        'CategoryBox
        '
        Me.CategoryBox.Location = New System.Drawing.Point(101, 124)
        Me.CategoryBox.Name = "ComboBuyQuant"
        Me.CategoryBox.Size = New System.Drawing.Size(105, 22)
        Me.CategoryBox.TabIndex = 20
        Me.CategoryBox.Visible = False
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(101, 124)
        Me.NameTextBox.MaxLength = 100
        Me.NameTextBox.Name = "numTotalPonder"
        Me.NameTextBox.Size = New System.Drawing.Size(105, 21)
        Me.NameTextBox.TabIndex = 205
        Me.NameTextBox.Visible = False
        '
        'MemoTextBox
        '
        Me.MemoTextBox.Location = New System.Drawing.Point(3, 150)
        Me.MemoTextBox.MaxLength = 1000
        Me.MemoTextBox.Multiline = True
        Me.MemoTextBox.Name = "nomproddistw"
        Me.MemoTextBox.Size = New System.Drawing.Size(234, 72)
        Me.MemoTextBox.TabIndex = 23
        '
        'DeleteItemButton
        '
        Me.DeleteItemButton.Location = New System.Drawing.Point(125, 224)
        Me.DeleteItemButton.Name = "BtnNext"
        Me.DeleteItemButton.Size = New System.Drawing.Size(112, 19)
        Me.DeleteItemButton.TabIndex = 26
        Me.DeleteItemButton.Text = Global.My.Resources.InfoHelp.Text15
        '
        'SecondaryButton
        '
        Me.SecondaryButton.Location = New System.Drawing.Point(3, 224)
        Me.SecondaryButton.Name = "BtnPreview"
        Me.SecondaryButton.Size = New System.Drawing.Size(112, 19)
        Me.SecondaryButton.TabIndex = 25
        Me.SecondaryButton.Text = Global.My.Resources.InfoHelp.Text8
        '
        'ItemList
        '
        Me.ItemList.Location = New System.Drawing.Point(3, 150)
        Me.ItemList.Name = "lstboxAssoc"
        Me.ItemList.Size = New System.Drawing.Size(234, 72)
        Me.ItemList.TabIndex = 22
        '
        'SortBox
        '
        Me.SortBox.Location = New System.Drawing.Point(181, 124)
        Me.SortBox.Name = "ComboDelHorizLU"
        Me.SortBox.Size = New System.Drawing.Size(54, 22)
        Me.SortBox.TabIndex = 19
        Me.SortBox.Visible = False
        '
        'FilterBox
        '
        Me.FilterBox.Location = New System.Drawing.Point(101, 124)
        Me.FilterBox.Name = "ComboDelVertiLU"
        Me.FilterBox.Size = New System.Drawing.Size(73, 22)
        Me.FilterBox.TabIndex = 18
        Me.FilterBox.Visible = False
        '
        'ModeBox
        '
        Me.ModeBox.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.LabelFont, 8.0!, System.Drawing.FontStyle.Bold)
        Me.ModeBox.Location = New System.Drawing.Point(101, 105)
        Me.ModeBox.Name = "ComboDelHorizSU"
        Me.ModeBox.Size = New System.Drawing.Size(134, 20)
        Me.ModeBox.TabIndex = 17
        '
        'RegionBox
        '
        Me.RegionBox.Location = New System.Drawing.Point(101, 86)
        Me.RegionBox.Name = "ComboDelVertiSU"
        Me.RegionBox.Size = New System.Drawing.Size(67, 22)
        Me.RegionBox.TabIndex = 14
        '
        'YearBox
        '
        Me.YearBox.Location = New System.Drawing.Point(169, 86)
        Me.YearBox.Name = "ComboDelOffset"
        Me.YearBox.Size = New System.Drawing.Size(66, 22)
        Me.YearBox.TabIndex = 15
        '
        'HintLabel
        '
        Me.HintLabel.Location = New System.Drawing.Point(5, 90)
        Me.HintLabel.Name = "Label16"
        Me.HintLabel.Size = New System.Drawing.Size(91, 21)
        Me.HintLabel.Text = Global.My.Resources.frm3fast.offSetLU
        '
        'TypeBox
        '
        Me.TypeBox.Location = New System.Drawing.Point(101, 67)
        Me.TypeBox.Name = "ComboDeliveryManner"
        Me.TypeBox.Size = New System.Drawing.Size(67, 22)
        Me.TypeBox.TabIndex = 12
        '
        'LevelBox
        '
        Me.LevelBox.Location = New System.Drawing.Point(169, 67)
        Me.LevelBox.Name = "ComboPonderSingleProd"
        Me.LevelBox.Size = New System.Drawing.Size(66, 22)
        Me.LevelBox.TabIndex = 13
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(5, 71)
        Me.NoteLabel.Name = "Label17"
        Me.NoteLabel.Size = New System.Drawing.Size(91, 21)
        Me.NoteLabel.Text = Global.My.Resources.frm3fast.deliverMannerLU
        '
        'LoamTextBox
        '
        Me.LoamTextBox.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.LabelFont, 8.0!, System.Drawing.FontStyle.Regular)
        Me.LoamTextBox.Location = New System.Drawing.Point(163, 44)
        Me.LoamTextBox.MaxLength = 3
        Me.LoamTextBox.Multiline = True
        Me.LoamTextBox.Name = "NumDenumire"
        Me.LoamTextBox.Size = New System.Drawing.Size(23, 20)
        Me.LoamTextBox.TabIndex = 10
        Me.LoamTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ClayTextBox
        '
        Me.ClayTextBox.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.LabelFont, 8.0!, System.Drawing.FontStyle.Regular)
        Me.ClayTextBox.Location = New System.Drawing.Point(133, 44)
        Me.ClayTextBox.MaxLength = 3
        Me.ClayTextBox.Multiline = True
        Me.ClayTextBox.Name = "TextDenumire"
        Me.ClayTextBox.Size = New System.Drawing.Size(23, 20)
        Me.ClayTextBox.TabIndex = 9
        Me.ClayTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PeatTextBox
        '
        Me.PeatTextBox.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.textDelivFont, 8.0!, System.Drawing.FontStyle.Regular)
        Me.PeatTextBox.Location = New System.Drawing.Point(103, 44)
        Me.PeatTextBox.MaxLength = 3
        Me.PeatTextBox.Multiline = True
        Me.PeatTextBox.Name = "TextDelivery"
        Me.PeatTextBox.Size = New System.Drawing.Size(23, 20)
        Me.PeatTextBox.TabIndex = 8
        Me.PeatTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GravelTextBox
        '
        Me.GravelTextBox.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.labelLato, 8.0!, System.Drawing.FontStyle.Regular)
        Me.GravelTextBox.Location = New System.Drawing.Point(73, 44)
        Me.GravelTextBox.MaxLength = 3
        Me.GravelTextBox.Multiline = True
        Me.GravelTextBox.Name = "TextLungDep"
        Me.GravelTextBox.Size = New System.Drawing.Size(23, 20)
        Me.GravelTextBox.TabIndex = 7
        Me.GravelTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DepthToTextBox
        '
        Me.DepthToTextBox.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.labelLato, 8.0!, System.Drawing.FontStyle.Bold)
        Me.DepthToTextBox.Location = New System.Drawing.Point(35, 44)
        Me.DepthToTextBox.MaxLength = 4
        Me.DepthToTextBox.Multiline = True
        Me.DepthToTextBox.Name = "TextLung"
        Me.DepthToTextBox.Size = New System.Drawing.Size(30, 20)
        Me.DepthToTextBox.TabIndex = 6
        Me.DepthToTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DepthFromTextBox
        '
        Me.DepthFromTextBox.Enabled = False
        Me.DepthFromTextBox.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.labelLato, 8.0!, System.Drawing.FontStyle.Bold)
        Me.DepthFromTextBox.Location = New System.Drawing.Point(6, 44)
        Me.DepthFromTextBox.MaxLength = 4
        Me.DepthFromTextBox.Multiline = True
        Me.DepthFromTextBox.Name = "TextUMDelivery"
        Me.DepthFromTextBox.Size = New System.Drawing.Size(30, 20)
        Me.DepthFromTextBox.TabIndex = 122
        Me.DepthFromTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LoamLabel
        '
        Me.LoamLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.labelFont, 8.0!, System.Drawing.FontStyle.Regular)
        Me.LoamLabel.Location = New System.Drawing.Point(159, 29)
        Me.LoamLabel.Name = "Label21"
        Me.LoamLabel.Size = New System.Drawing.Size(30, 21)
        Me.LoamLabel.Text = Global.My.Resources.InfoHelp.Text21
        Me.LoamLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ClayLabel
        '
        Me.ClayLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.labelFont, 8.0!, System.Drawing.FontStyle.Regular)
        Me.ClayLabel.Location = New System.Drawing.Point(129, 29)
        Me.ClayLabel.Name = "Label22"
        Me.ClayLabel.Size = New System.Drawing.Size(30, 21)
        Me.ClayLabel.Text = Global.My.Resources.InfoHelp.Text20
        Me.ClayLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PeatLabel
        '
        Me.PeatLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.labelFont, 8.0!, System.Drawing.FontStyle.Regular)
        Me.PeatLabel.Location = New System.Drawing.Point(99, 29)
        Me.PeatLabel.Name = "Label23"
        Me.PeatLabel.Size = New System.Drawing.Size(35, 21)
        Me.PeatLabel.Text = Global.My.Resources.frm3fast.delivery
        Me.PeatLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GravelLabel
        '
        Me.GravelLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.UnitsMeasure, 8.0!, System.Drawing.FontStyle.Regular)
        Me.GravelLabel.Location = New System.Drawing.Point(68, 29)
        Me.GravelLabel.Name = "Label25"
        Me.GravelLabel.Size = New System.Drawing.Size(35, 21)
        Me.GravelLabel.Text = Global.My.Resources.InfoHelp.ProductUnits
        Me.GravelLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'EighthLabel
        '
        Me.EighthLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.UnitsMeasure, 7.0!, System.Drawing.FontStyle.Bold)
        Me.EighthLabel.Location = New System.Drawing.Point(4, 30)
        Me.EighthLabel.Name = "Label5"
        Me.EighthLabel.Size = New System.Drawing.Size(31, 21)
        Me.EighthLabel.Text = Global.My.Resources.frm3fast.portiuneM
        Me.EighthLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NinthLabel
        '
        Me.NinthLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.LabelFont, 7.0!, System.Drawing.FontStyle.Bold)
        Me.NinthLabel.Location = New System.Drawing.Point(30, 30)
        Me.NinthLabel.Name = "Label6"
        Me.NinthLabel.Size = New System.Drawing.Size(31, 21)
        Me.NinthLabel.Text = Global.My.Resources.frm3fast.container
        Me.NinthLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TenthLabel
        '
        Me.TenthLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.LabelFont, 7.0!, System.Drawing.FontStyle.Bold)
        Me.TenthLabel.Location = New System.Drawing.Point(7, 20)
        Me.TenthLabel.Name = "Label7"
        Me.TenthLabel.Size = New System.Drawing.Size(49, 21)
        Me.TenthLabel.Text = Global.My.Resources.frm3fast.protocolDistr
        Me.TenthLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DrillingNameLabel
        '
        Me.DrillingNameLabel.Location = New System.Drawing.Point(168, 3)
        Me.DrillingNameLabel.Name = "Label8"
        Me.DrillingNameLabel.Size = New System.Drawing.Size(70, 21)
        Me.DrillingNameLabel.Text = Global.My.Resources.frm3fast.alterQuant
        '
        'ThirteenthLabel
        '
        Me.ThirteenthLabel.Location = New System.Drawing.Point(125, 3)
        Me.ThirteenthLabel.Name = "Label9"
        Me.ThirteenthLabel.Size = New System.Drawing.Size(59, 21)
        Me.ThirteenthLabel.Text = Global.My.Resources.frm3fast.Asoc
        '
        'LevelIdLabel
        '
        Me.LevelIdLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.LabelFont, 9.0!, System.Drawing.FontStyle.Bold)
        Me.LevelIdLabel.Location = New System.Drawing.Point(104, 3)
        Me.LevelIdLabel.Name = "Label10"
        Me.LevelIdLabel.Size = New System.Drawing.Size(25, 21)
        Me.LevelIdLabel.Text = Global.My.Resources.frm3fast.delivery
        '
        'FifteenthLabel
        '
        Me.FifteenthLabel.Location = New System.Drawing.Point(72, 3)
        Me.FifteenthLabel.Name = "Label11"
        Me.FifteenthLabel.Size = New System.Drawing.Size(36, 21)
        Me.FifteenthLabel.Text = Global.My.Resources.InfoHelp.upperCaseLeg
        '
        'DrillingIdLabel
        '
        Me.DrillingIdLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.labeLato, 9.0!, System.Drawing.FontStyle.Bold)
        Me.DrillingIdLabel.Location = New System.Drawing.Point(52, 3)
        Me.DrillingIdLabel.Name = "Label13"
        Me.DrillingIdLabel.Size = New System.Drawing.Size(23, 21)
        Me.DrillingIdLabel.Text = Global.My.Resources.frm3fast.l
        '
        'SeventeenthLabel
        '
        Me.SeventeenthLabel.Location = New System.Drawing.Point(2, 3)
        Me.SeventeenthLabel.Name = Global.Resources.CharTable.Decrypt(1261223180)
        Me.SeventeenthLabel.Size = New System.Drawing.Size(70, 21)
        Me.SeventeenthLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694854)
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Location = New System.Drawing.Point(101, 124)
        Me.NotesTextBox.MaxLength = 100
        Me.NotesTextBox.Name = "TextAsoAnterior"
        Me.NotesTextBox.Size = New System.Drawing.Size(72, 21)
        Me.NotesTextBox.TabIndex = 204
        Me.NotesTextBox.Visible = False
        '
        'ActiveCheckBox
        '
        Me.ActiveCheckBox.Location = New System.Drawing.Point(8, 223)
        Me.ActiveCheckBox.Name = "CheckCLP"
        Me.ActiveCheckBox.Size = New System.Drawing.Size(209, 20)
        Me.ActiveCheckBox.TabIndex = 24
        Me.ActiveCheckBox.Text = Global.My.Resources.InfoHelp.Text16
        Me.ActiveCheckBox.Visible = False
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(5, 127)
        Me.StatusLabel.Name = "CheckCanCLP"
        Me.StatusLabel.Size = New System.Drawing.Size(91, 21)
        Me.StatusLabel.Text = Global.My.Resources.frm3fast.canCLP
        '
        'ThirdTabPage
        '
        Me.ThirdTabPage.Controls.Add(Me.FourthPanel)
        Me.ThirdTabPage.Location = New System.Drawing.Point(0, 0)
        Me.ThirdTabPage.Name = "TabPage6"
        Me.ThirdTabPage.Size = New System.Drawing.Size(232, 242)
        Me.ThirdTabPage.Text = Global.My.Resources.frm3fast.asoc
        '
        'FourthPanel
        '
        Me.FourthPanel.Controls.Add(Me.OptionList)
        Me.FourthPanel.Controls.Add(Me.DescriptionLabel)
        Me.FourthPanel.Controls.Add(Me.DetailList)
        Me.FourthPanel.Controls.Add(Me.CodeTextBox)
        Me.FourthPanel.Controls.Add(Me.KeepSampleButton)
        Me.FourthPanel.Controls.Add(Me.ApplyButton)
        Me.FourthPanel.Controls.Add(Me.ChoiceList)
        Me.FourthPanel.Controls.Add(Me.SearchTextBox)
        Me.FourthPanel.Controls.Add(Me.ErrorLabel)
        Me.FourthPanel.Controls.Add(Me.UnitBox)
        Me.FourthPanel.Controls.Add(Me.CaptionLabel)
        Me.FourthPanel.Controls.Add(Me.TitleLabel)
        Me.FourthPanel.Controls.Add(Me.HeaderLabel)
        Me.FourthPanel.Controls.Add(Me.FooterLabel)
        Me.FourthPanel.Controls.Add(Me.RemarksLabel)
        Me.FourthPanel.Location = New System.Drawing.Point(0, 0)
        Me.FourthPanel.Name = "Panel3"
        Me.FourthPanel.Size = New System.Drawing.Size(240, 245)
        '
        'OptionList
        '
        Me.OptionList.Items.Add(Global.My.Resources.InfoHelp.Text8)
        Me.OptionList.Location = New System.Drawing.Point(2, 32)
        Me.OptionList.Name = "LstBoxPonder"
        Me.OptionList.Size = New System.Drawing.Size(233, 72)
        Me.OptionList.TabIndex = 1
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(2, 17)
        Me.DescriptionLabel.Name = "lblCodVal"
        Me.DescriptionLabel.Size = New System.Drawing.Size(144, 20)
        Me.DescriptionLabel.Text = Global.My.Resources.frm3fast.codValute
        '
        'DetailList
        '
        Me.DetailList.Location = New System.Drawing.Point(125, 175)
        Me.DetailList.Name = "LstBoxNomAssocC"
        Me.DetailList.Size = New System.Drawing.Size(109, 44)
        Me.DetailList.TabIndex = 6
        '
        'CodeTextBox
        '
        Me.CodeTextBox.Location = New System.Drawing.Point(39, 222)
        Me.CodeTextBox.MaxLength = 100
        Me.CodeTextBox.Name = "TextBoxPonderAsoC"
        Me.CodeTextBox.Size = New System.Drawing.Size(180, 21)
        Me.CodeTextBox.TabIndex = 2000
        Me.CodeTextBox.Visible = False
        '
        'KeepSampleButton
        '
        Me.KeepSampleButton.Location = New System.Drawing.Point(125, 152)
        Me.KeepSampleButton.Name = "BtnDoneA"
        Me.KeepSampleButton.Size = New System.Drawing.Size(109, 20)
        Me.KeepSampleButton.TabIndex = 4
        Me.KeepSampleButton.Text = Global.My.Resources.InfoHelp.Text28
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(5, 152)
        Me.ApplyButton.Name = "BtnRemove"
        Me.ApplyButton.Size = New System.Drawing.Size(109, 20)
        Me.ApplyButton.TabIndex = 3
        Me.ApplyButton.Text = Global.My.Resources.InfoHelp.Text14
        '
        'ChoiceList
        '
        Me.ChoiceList.Location = New System.Drawing.Point(5, 175)
        Me.ChoiceList.Name = "LsboxCantCuas"
        Me.ChoiceList.Size = New System.Drawing.Size(109, 44)
        Me.ChoiceList.TabIndex = 5
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.infoFont, 14.0!, System.Drawing.FontStyle.Bold)
        Me.SearchTextBox.Location = New System.Drawing.Point(4, 121)
        Me.SearchTextBox.MaxLength = 100
        Me.SearchTextBox.Name = "NumTotalCantCuse"
        Me.SearchTextBox.Size = New System.Drawing.Size(229, 28)
        Me.SearchTextBox.TabIndex = 2
        '
        'ErrorLabel
        '
        Me.ErrorLabel.Location = New System.Drawing.Point(4, 105)
        Me.ErrorLabel.Name = "Label3"
        Me.ErrorLabel.Size = New System.Drawing.Size(152, 21)
        Me.ErrorLabel.Text = Global.My.Resources.frm3fast.soldaStimata
        '
        'UnitBox
        '
        Me.UnitBox.Location = New System.Drawing.Point(39, 222)
        Me.UnitBox.Name = "NumTotalKappa"
        Me.UnitBox.Size = New System.Drawing.Size(180, 22)
        Me.UnitBox.TabIndex = 7
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(4, 223)
        Me.CaptionLabel.Name = "Label4"
        Me.CaptionLabel.Size = New System.Drawing.Size(43, 21)
        Me.CaptionLabel.Text = Global.My.Resources.frm3fast.deliver
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(158, 1)
        Me.TitleLabel.Name = Global.Resources.CharTable.Decrypt(1261223178)
        Me.TitleLabel.Size = New System.Drawing.Size(79, 21)
        Me.TitleLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695056)
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(115, 1)
        Me.HeaderLabel.Name = Global.[Shared].StringDecoder.Decode(490694925)
        Me.HeaderLabel.Size = New System.Drawing.Size(59, 21)
        Me.HeaderLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223199)
        '
        'FooterLabel
        '
        Me.FooterLabel.Font = New System.Drawing.Font(Global.My.Resources.frm3fast.UnitsMeasure, 9.0!, System.Drawing.FontStyle.Bold)
        Me.FooterLabel.Location = New System.Drawing.Point(57, 1)
        Me.FooterLabel.Name = "quest_question"
        Me.FooterLabel.Size = New System.Drawing.Size(23, 21)
        Me.FooterLabel.Text = Global.My.Resources.InfoHelp.Text15
        '
        'RemarksLabel
        '
        Me.RemarksLabel.Location = New System.Drawing.Point(2, 1)
        Me.RemarksLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694863)
        Me.RemarksLabel.Size = New System.Drawing.Size(70, 21)
        Me.RemarksLabel.Text = Global.Resources.StringDecoder3.GetString(1261223204)
        '
        'DetailsTabPage
        '
        Me.DetailsTabPage.Location = New System.Drawing.Point(0, 0)
        Me.DetailsTabPage.Name = "TabPage4"
        Me.DetailsTabPage.Size = New System.Drawing.Size(232, 242)
        Me.DetailsTabPage.Text = Global.My.Resources.frm3fast.pieseAttach
        '
        'frm3fast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.FirstPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "frm3fast"
        Me.Text = Global.My.Resources.InfoHelp.Text28
        Me.FirstPanel.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.FirstTabPage.ResumeLayout(False)
        Me.SecondPanel.ResumeLayout(False)
        Me.SecondTabPage.ResumeLayout(False)
        Me.ThirdPanel.ResumeLayout(False)
        Me.ThirdTabPage.ResumeLayout(False)
        Me.FourthPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
End Namespace
