Namespace EvraNo
Partial Class SieveTestForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me._mainMenu = New System.Windows.Forms.MainMenu()
        Me.NextMenuItem = New System.Windows.Forms.MenuItem()
        Me.SecondaryMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.cmdBekijkMonsternamePlan = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.cmdKoppelBoorstaten = New System.Windows.Forms.MenuItem()
        Me.cmdVerwijderDezeBoorstaat = New System.Windows.Forms.MenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.txtZeef1Diameter = New System.Windows.Forms.TextBox()
        Me.lblAantalGrepenZeefproefEenheid = New System.Windows.Forms.Label()
        Me.cmdD95UitPlan = New System.Windows.Forms.Button()
        Me.lblD95Text = New System.Windows.Forms.Label()
        Me.lblBoringNaam = New System.Windows.Forms.Label()
        Me.cmdGaNaarProefboring = New System.Windows.Forms.Button()
        Me.cboBoringID = New System.Windows.Forms.ComboBox()
        Me.lblBoringText = New System.Windows.Forms.Label()
        Me.cmdNieuweProefboring = New System.Windows.Forms.Button()
        Me.DefaultDrillGrabDiameterButton = New System.Windows.Forms.Button()
        Me.DefaultGrabCountButton = New System.Windows.Forms.Button()
        Me.CalculateD95Button = New System.Windows.Forms.Button()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.D95TextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.LargestParticleTextBox = New System.Windows.Forms.TextBox()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.MassFractionGt40mmDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.MassFractionGt40mmTextBox = New System.Windows.Forms.TextBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.MassFractionGt16mmDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.MassFractionGt16mmTextBox = New System.Windows.Forms.TextBox()
        Me.StockLabel = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.MassFractionGt8mmDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.MassFractionGt8mmTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.ReferenceLabel = New System.Windows.Forms.Label()
        Me.SieveSampleVolumeDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.SieveSampleVolumeTextBox = New System.Windows.Forms.TextBox()
        Me.ZoneLabel = New System.Windows.Forms.Label()
        Me.RegionLabel = New System.Windows.Forms.Label()
        Me.SieveSampleMassDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.SieveSampleMassTextBox = New System.Windows.Forms.TextBox()
        Me.FaxLabel = New System.Windows.Forms.Label()
        Me.DrillGrabDiameterTextBox = New System.Windows.Forms.TextBox()
        Me.GrabCountTextBox = New System.Windows.Forms.TextBox()
        Me.HeadingLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblZeefproefTitel = New System.Windows.Forms.Label()
        Me.lblBoringNaamText = New System.Windows.Forms.Label()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.OwnerLabel = New System.Windows.Forms.Label()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.ErrorLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.KeyboardPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.NextMenuItem)
        Me._mainMenu.MenuItems.Add(Me.SecondaryMenuItem)
        '
        'NextMenuItem
        '
        Me.NextMenuItem.Text = "邸名指定処理"
        '
        'SecondaryMenuItem
        '
        Me.SecondaryMenuItem.MenuItems.Add(Me.MenuItem3)
        Me.SecondaryMenuItem.MenuItems.Add(Me.MenuItem2)
        Me.SecondaryMenuItem.MenuItems.Add(Me.ExitMenuItem)
        Me.SecondaryMenuItem.Text = "位置一覧"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.cmdBekijkMonsternamePlan)
        Me.MenuItem3.Text = "番号情報３"
        '
        'cmdBekijkMonsternamePlan
        '
        Me.cmdBekijkMonsternamePlan.Text = "province-city-N"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.cmdKoppelBoorstaten)
        Me.MenuItem2.MenuItems.Add(Me.cmdVerwijderDezeBoorstaat)
        Me.MenuItem2.Text = "input-scope"
        '
        'cmdKoppelBoorstaten
        '
        Me.cmdKoppelBoorstaten.Text = "province-city-S"
        '
        'cmdVerwijderDezeBoorstaat
        '
        Me.cmdVerwijderDezeBoorstaat.Text = "色選択所"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.MenuItems.Add(Me.SaveMenuItem)
        Me.ExitMenuItem.Text = "検索選択"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Text = "一覧選択"
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.txtZeef1Diameter)
        Me.ContentPanel.Controls.Add(Me.lblAantalGrepenZeefproefEenheid)
        Me.ContentPanel.Controls.Add(Me.cmdD95UitPlan)
        Me.ContentPanel.Controls.Add(Me.lblD95Text)
        Me.ContentPanel.Controls.Add(Me.lblBoringNaam)
        Me.ContentPanel.Controls.Add(Me.cmdGaNaarProefboring)
        Me.ContentPanel.Controls.Add(Me.cboBoringID)
        Me.ContentPanel.Controls.Add(Me.lblBoringText)
        Me.ContentPanel.Controls.Add(Me.cmdNieuweProefboring)
        Me.ContentPanel.Controls.Add(Me.DefaultDrillGrabDiameterButton)
        Me.ContentPanel.Controls.Add(Me.DefaultGrabCountButton)
        Me.ContentPanel.Controls.Add(Me.CalculateD95Button)
        Me.ContentPanel.Controls.Add(Me.HintLabel)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel)
        Me.ContentPanel.Controls.Add(Me.D95TextBox)
        Me.ContentPanel.Controls.Add(Me.DescriptionLabel)
        Me.ContentPanel.Controls.Add(Me.LargestParticleTextBox)
        Me.ContentPanel.Controls.Add(Me.WarningLabel)
        Me.ContentPanel.Controls.Add(Me.InfoLabel)
        Me.ContentPanel.Controls.Add(Me.MassFractionGt40mmDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.MassFractionGt40mmTextBox)
        Me.ContentPanel.Controls.Add(Me.DateLabel)
        Me.ContentPanel.Controls.Add(Me.TimeLabel)
        Me.ContentPanel.Controls.Add(Me.MassFractionGt16mmDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.MassFractionGt16mmTextBox)
        Me.ContentPanel.Controls.Add(Me.StockLabel)
        Me.ContentPanel.Controls.Add(Me.QuantityLabel)
        Me.ContentPanel.Controls.Add(Me.MassFractionGt8mmDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.MassFractionGt8mmTextBox)
        Me.ContentPanel.Controls.Add(Me.RemarksLabel)
        Me.ContentPanel.Controls.Add(Me.ReferenceLabel)
        Me.ContentPanel.Controls.Add(Me.SieveSampleVolumeDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.SieveSampleVolumeTextBox)
        Me.ContentPanel.Controls.Add(Me.ZoneLabel)
        Me.ContentPanel.Controls.Add(Me.RegionLabel)
        Me.ContentPanel.Controls.Add(Me.SieveSampleMassDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.SieveSampleMassTextBox)
        Me.ContentPanel.Controls.Add(Me.FaxLabel)
        Me.ContentPanel.Controls.Add(Me.DrillGrabDiameterTextBox)
        Me.ContentPanel.Controls.Add(Me.GrabCountTextBox)
        Me.ContentPanel.Controls.Add(Me.HeadingLabel)
        Me.ContentPanel.Controls.Add(Me.TitleLabel)
        Me.ContentPanel.Controls.Add(Me.SubtitleLabel)
        Me.ContentPanel.Controls.Add(Me.Label1)
        Me.ContentPanel.Controls.Add(Me.lblZeefproefTitel)
        Me.ContentPanel.Controls.Add(Me.lblBoringNaamText)
        Me.ContentPanel.Controls.Add(Me.CountryLabel)
        Me.ContentPanel.Controls.Add(Me.OwnerLabel)
        Me.ContentPanel.Controls.Add(Me.PriceLabel)
        Me.ContentPanel.Controls.Add(Me.ErrorLabel)
        Me.ContentPanel.Controls.Add(Me.Label2)
        Me.ContentPanel.Controls.Add(Me.Label3)
        Me.ContentPanel.Controls.Add(Me.TotalLabel)
        Me.ContentPanel.Controls.Add(Me.Label4)
        Me.ContentPanel.Controls.Add(Me.NoteLabel)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(240, 268)
        '
        'txtZeef1Diameter
        '
        Me.txtZeef1Diameter.Location = New System.Drawing.Point(102, 164)
        Me.txtZeef1Diameter.MaxLength = 3
        Me.txtZeef1Diameter.Multiline = True
        Me.txtZeef1Diameter.Name = "txtZeef1Diameter"
        Me.txtZeef1Diameter.Size = New System.Drawing.Size(21, 21)
        Me.txtZeef1Diameter.TabIndex = 12
        Me.txtZeef1Diameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtZeef1Diameter.WordWrap = False
        '
        'lblAantalGrepenZeefproefEenheid
        '
        Me.lblAantalGrepenZeefproefEenheid.Location = New System.Drawing.Point(190, 86)
        Me.lblAantalGrepenZeefproefEenheid.Name = "lblAantalGrepenZeefproefEenheid"
        Me.lblAantalGrepenZeefproefEenheid.Size = New System.Drawing.Size(25, 20)
        Me.lblAantalGrepenZeefproefEenheid.Text = "色"
        Me.lblAantalGrepenZeefproefEenheid.Visible = False
        '
        'cmdD95UitPlan
        '
        Me.cmdD95UitPlan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cmdD95UitPlan.Location = New System.Drawing.Point(35, 245)
        Me.cmdD95UitPlan.Name = "cmdD95UitPlan"
        Me.cmdD95UitPlan.Size = New System.Drawing.Size(59, 18)
        Me.cmdD95UitPlan.TabIndex = 20
        Me.cmdD95UitPlan.Text = "市区全交"
        '
        'lblD95Text
        '
        Me.lblD95Text.Location = New System.Drawing.Point(3, 246)
        Me.lblD95Text.Name = "lblD95Text"
        Me.lblD95Text.Size = New System.Drawing.Size(41, 20)
        Me.lblD95Text.Text = "番地枝"
        '
        'lblBoringNaam
        '
        Me.lblBoringNaam.Location = New System.Drawing.Point(161, 44)
        Me.lblBoringNaam.Name = "lblBoringNaam"
        Me.lblBoringNaam.Size = New System.Drawing.Size(78, 37)
        Me.lblBoringNaam.Text = "番地ソート"
        '
        'cmdGaNaarProefboring
        '
        Me.cmdGaNaarProefboring.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cmdGaNaarProefboring.Location = New System.Drawing.Point(162, 23)
        Me.cmdGaNaarProefboring.Name = "cmdGaNaarProefboring"
        Me.cmdGaNaarProefboring.Size = New System.Drawing.Size(75, 17)
        Me.cmdGaNaarProefboring.TabIndex = 2
        Me.cmdGaNaarProefboring.Text = "検索選択"
        '
        'cboBoringID
        '
        Me.cboBoringID.Location = New System.Drawing.Point(75, 42)
        Me.cboBoringID.Name = "cboBoringID"
        Me.cboBoringID.Size = New System.Drawing.Size(42, 22)
        Me.cboBoringID.TabIndex = 3
        '
        'lblBoringText
        '
        Me.lblBoringText.Location = New System.Drawing.Point(2, 44)
        Me.lblBoringText.Name = "lblBoringText"
        Me.lblBoringText.Size = New System.Drawing.Size(79, 21)
        Me.lblBoringText.Text = "市区町村"
        '
        'cmdNieuweProefboring
        '
        Me.cmdNieuweProefboring.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.cmdNieuweProefboring.Location = New System.Drawing.Point(100, 23)
        Me.cmdNieuweProefboring.Name = "cmdNieuweProefboring"
        Me.cmdNieuweProefboring.Size = New System.Drawing.Size(58, 17)
        Me.cmdNieuweProefboring.TabIndex = 1
        Me.cmdNieuweProefboring.Text = "補正作成"
        '
        'DefaultDrillGrabDiameterButton
        '
        Me.DefaultDrillGrabDiameterButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.DefaultDrillGrabDiameterButton.Location = New System.Drawing.Point(3, 105)
        Me.DefaultDrillGrabDiameterButton.Name = "DefaultDrillGrabDiameterButton"
        Me.DefaultDrillGrabDiameterButton.Size = New System.Drawing.Size(150, 18)
        Me.DefaultDrillGrabDiameterButton.TabIndex = 6
        Me.DefaultDrillGrabDiameterButton.Text = "町域の順　表示"
        '
        'DefaultGrabCountButton
        '
        Me.DefaultGrabCountButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.DefaultGrabCountButton.Location = New System.Drawing.Point(3, 85)
        Me.DefaultGrabCountButton.Name = "DefaultGrabCountButton"
        Me.DefaultGrabCountButton.Size = New System.Drawing.Size(150, 18)
        Me.DefaultGrabCountButton.TabIndex = 4
        Me.DefaultGrabCountButton.Text = "地図補正"
        '
        'CalculateD95Button
        '
        Me.CalculateD95Button.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CalculateD95Button.Location = New System.Drawing.Point(98, 245)
        Me.CalculateD95Button.Name = "CalculateD95Button"
        Me.CalculateD95Button.Size = New System.Drawing.Size(55, 18)
        Me.CalculateD95Button.TabIndex = 21
        Me.CalculateD95Button.Text = "次へ"
        '
        'HintLabel
        '
        Me.HintLabel.Location = New System.Drawing.Point(87, 5)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(150, 16)
        Me.HintLabel.Text = "市区町村　"
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(46, 5)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(49, 16)
        Me.CaptionLabel.Text = "郵便番号"
        '
        'D95TextBox
        '
        Me.D95TextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.D95TextBox.Location = New System.Drawing.Point(157, 244)
        Me.D95TextBox.MaxLength = 3
        Me.D95TextBox.Multiline = True
        Me.D95TextBox.Name = "D95TextBox"
        Me.D95TextBox.Size = New System.Drawing.Size(32, 21)
        Me.D95TextBox.TabIndex = 22
        Me.D95TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.D95TextBox.WordWrap = False
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(189, 246)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(25, 20)
        Me.DescriptionLabel.Text = "色"
        '
        'LargestParticleTextBox
        '
        Me.LargestParticleTextBox.Location = New System.Drawing.Point(157, 224)
        Me.LargestParticleTextBox.MaxLength = 3
        Me.LargestParticleTextBox.Multiline = True
        Me.LargestParticleTextBox.Name = "LargestParticleTextBox"
        Me.LargestParticleTextBox.Size = New System.Drawing.Size(32, 21)
        Me.LargestParticleTextBox.TabIndex = 19
        Me.LargestParticleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LargestParticleTextBox.WordWrap = False
        '
        'WarningLabel
        '
        Me.WarningLabel.Location = New System.Drawing.Point(189, 226)
        Me.WarningLabel.Name = "WarningLabel"
        Me.WarningLabel.Size = New System.Drawing.Size(25, 20)
        Me.WarningLabel.Text = "/"
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(214, 206)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(25, 20)
        Me.InfoLabel.Text = "geo"
        '
        'MassFractionGt40mmDecimalTextBox
        '
        Me.MassFractionGt40mmDecimalTextBox.Location = New System.Drawing.Point(193, 204)
        Me.MassFractionGt40mmDecimalTextBox.MaxLength = 2
        Me.MassFractionGt40mmDecimalTextBox.Multiline = True
        Me.MassFractionGt40mmDecimalTextBox.Name = "MassFractionGt40mmDecimalTextBox"
        Me.MassFractionGt40mmDecimalTextBox.Size = New System.Drawing.Size(21, 21)
        Me.MassFractionGt40mmDecimalTextBox.TabIndex = 18
        '
        'MassFractionGt40mmTextBox
        '
        Me.MassFractionGt40mmTextBox.Location = New System.Drawing.Point(157, 204)
        Me.MassFractionGt40mmTextBox.MaxLength = 3
        Me.MassFractionGt40mmTextBox.Multiline = True
        Me.MassFractionGt40mmTextBox.Name = "MassFractionGt40mmTextBox"
        Me.MassFractionGt40mmTextBox.Size = New System.Drawing.Size(32, 21)
        Me.MassFractionGt40mmTextBox.TabIndex = 17
        Me.MassFractionGt40mmTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MassFractionGt40mmTextBox.WordWrap = False
        '
        'DateLabel
        '
        Me.DateLabel.Location = New System.Drawing.Point(188, 206)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(10, 20)
        Me.DateLabel.Text = "-"
        '
        'TimeLabel
        '
        Me.TimeLabel.Location = New System.Drawing.Point(214, 186)
        Me.TimeLabel.Name = "TimeLabel"
        Me.TimeLabel.Size = New System.Drawing.Size(25, 20)
        Me.TimeLabel.Text = "geo"
        '
        'MassFractionGt16mmDecimalTextBox
        '
        Me.MassFractionGt16mmDecimalTextBox.Location = New System.Drawing.Point(193, 184)
        Me.MassFractionGt16mmDecimalTextBox.MaxLength = 2
        Me.MassFractionGt16mmDecimalTextBox.Multiline = True
        Me.MassFractionGt16mmDecimalTextBox.Name = "MassFractionGt16mmDecimalTextBox"
        Me.MassFractionGt16mmDecimalTextBox.Size = New System.Drawing.Size(21, 21)
        Me.MassFractionGt16mmDecimalTextBox.TabIndex = 16
        '
        'MassFractionGt16mmTextBox
        '
        Me.MassFractionGt16mmTextBox.Location = New System.Drawing.Point(157, 184)
        Me.MassFractionGt16mmTextBox.MaxLength = 3
        Me.MassFractionGt16mmTextBox.Multiline = True
        Me.MassFractionGt16mmTextBox.Name = "MassFractionGt16mmTextBox"
        Me.MassFractionGt16mmTextBox.Size = New System.Drawing.Size(32, 21)
        Me.MassFractionGt16mmTextBox.TabIndex = 15
        Me.MassFractionGt16mmTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MassFractionGt16mmTextBox.WordWrap = False
        '
        'StockLabel
        '
        Me.StockLabel.Location = New System.Drawing.Point(188, 186)
        Me.StockLabel.Name = "StockLabel"
        Me.StockLabel.Size = New System.Drawing.Size(10, 20)
        Me.StockLabel.Text = "-"
        '
        'QuantityLabel
        '
        Me.QuantityLabel.Location = New System.Drawing.Point(214, 166)
        Me.QuantityLabel.Name = "QuantityLabel"
        Me.QuantityLabel.Size = New System.Drawing.Size(25, 20)
        Me.QuantityLabel.Text = "geo"
        '
        'MassFractionGt8mmDecimalTextBox
        '
        Me.MassFractionGt8mmDecimalTextBox.Location = New System.Drawing.Point(193, 164)
        Me.MassFractionGt8mmDecimalTextBox.MaxLength = 2
        Me.MassFractionGt8mmDecimalTextBox.Multiline = True
        Me.MassFractionGt8mmDecimalTextBox.Name = "MassFractionGt8mmDecimalTextBox"
        Me.MassFractionGt8mmDecimalTextBox.Size = New System.Drawing.Size(21, 21)
        Me.MassFractionGt8mmDecimalTextBox.TabIndex = 14
        '
        'MassFractionGt8mmTextBox
        '
        Me.MassFractionGt8mmTextBox.Location = New System.Drawing.Point(157, 164)
        Me.MassFractionGt8mmTextBox.MaxLength = 3
        Me.MassFractionGt8mmTextBox.Multiline = True
        Me.MassFractionGt8mmTextBox.Name = "MassFractionGt8mmTextBox"
        Me.MassFractionGt8mmTextBox.Size = New System.Drawing.Size(32, 21)
        Me.MassFractionGt8mmTextBox.TabIndex = 13
        Me.MassFractionGt8mmTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MassFractionGt8mmTextBox.WordWrap = False
        '
        'RemarksLabel
        '
        Me.RemarksLabel.Location = New System.Drawing.Point(188, 166)
        Me.RemarksLabel.Name = "RemarksLabel"
        Me.RemarksLabel.Size = New System.Drawing.Size(10, 20)
        Me.RemarksLabel.Text = "-"
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.Location = New System.Drawing.Point(214, 146)
        Me.ReferenceLabel.Name = "ReferenceLabel"
        Me.ReferenceLabel.Size = New System.Drawing.Size(25, 20)
        Me.ReferenceLabel.Text = "パス"
        '
        'SieveSampleVolumeDecimalTextBox
        '
        Me.SieveSampleVolumeDecimalTextBox.Location = New System.Drawing.Point(193, 144)
        Me.SieveSampleVolumeDecimalTextBox.MaxLength = 1
        Me.SieveSampleVolumeDecimalTextBox.Multiline = True
        Me.SieveSampleVolumeDecimalTextBox.Name = "SieveSampleVolumeDecimalTextBox"
        Me.SieveSampleVolumeDecimalTextBox.Size = New System.Drawing.Size(21, 21)
        Me.SieveSampleVolumeDecimalTextBox.TabIndex = 11
        '
        'SieveSampleVolumeTextBox
        '
        Me.SieveSampleVolumeTextBox.Location = New System.Drawing.Point(157, 144)
        Me.SieveSampleVolumeTextBox.MaxLength = 3
        Me.SieveSampleVolumeTextBox.Multiline = True
        Me.SieveSampleVolumeTextBox.Name = "SieveSampleVolumeTextBox"
        Me.SieveSampleVolumeTextBox.Size = New System.Drawing.Size(32, 21)
        Me.SieveSampleVolumeTextBox.TabIndex = 10
        Me.SieveSampleVolumeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SieveSampleVolumeTextBox.WordWrap = False
        '
        'ZoneLabel
        '
        Me.ZoneLabel.Location = New System.Drawing.Point(188, 146)
        Me.ZoneLabel.Name = "ZoneLabel"
        Me.ZoneLabel.Size = New System.Drawing.Size(10, 20)
        Me.ZoneLabel.Text = "-"
        '
        'RegionLabel
        '
        Me.RegionLabel.Location = New System.Drawing.Point(214, 126)
        Me.RegionLabel.Name = "RegionLabel"
        Me.RegionLabel.Size = New System.Drawing.Size(25, 20)
        Me.RegionLabel.Text = "自宅"
        '
        'SieveSampleMassDecimalTextBox
        '
        Me.SieveSampleMassDecimalTextBox.Location = New System.Drawing.Point(193, 124)
        Me.SieveSampleMassDecimalTextBox.MaxLength = 1
        Me.SieveSampleMassDecimalTextBox.Multiline = True
        Me.SieveSampleMassDecimalTextBox.Name = "SieveSampleMassDecimalTextBox"
        Me.SieveSampleMassDecimalTextBox.Size = New System.Drawing.Size(21, 21)
        Me.SieveSampleMassDecimalTextBox.TabIndex = 9
        '
        'SieveSampleMassTextBox
        '
        Me.SieveSampleMassTextBox.Location = New System.Drawing.Point(157, 124)
        Me.SieveSampleMassTextBox.MaxLength = 3
        Me.SieveSampleMassTextBox.Multiline = True
        Me.SieveSampleMassTextBox.Name = "SieveSampleMassTextBox"
        Me.SieveSampleMassTextBox.Size = New System.Drawing.Size(32, 21)
        Me.SieveSampleMassTextBox.TabIndex = 8
        Me.SieveSampleMassTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SieveSampleMassTextBox.WordWrap = False
        '
        'FaxLabel
        '
        Me.FaxLabel.Location = New System.Drawing.Point(188, 126)
        Me.FaxLabel.Name = "FaxLabel"
        Me.FaxLabel.Size = New System.Drawing.Size(10, 20)
        Me.FaxLabel.Text = "/"
        '
        'DrillGrabDiameterTextBox
        '
        Me.DrillGrabDiameterTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DrillGrabDiameterTextBox.Location = New System.Drawing.Point(157, 104)
        Me.DrillGrabDiameterTextBox.MaxLength = 3
        Me.DrillGrabDiameterTextBox.Multiline = True
        Me.DrillGrabDiameterTextBox.Name = "DrillGrabDiameterTextBox"
        Me.DrillGrabDiameterTextBox.Size = New System.Drawing.Size(32, 21)
        Me.DrillGrabDiameterTextBox.TabIndex = 7
        Me.DrillGrabDiameterTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DrillGrabDiameterTextBox.WordWrap = False
        '
        'GrabCountTextBox
        '
        Me.GrabCountTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GrabCountTextBox.Location = New System.Drawing.Point(157, 84)
        Me.GrabCountTextBox.MaxLength = 3
        Me.GrabCountTextBox.Multiline = True
        Me.GrabCountTextBox.Name = "GrabCountTextBox"
        Me.GrabCountTextBox.Size = New System.Drawing.Size(32, 21)
        Me.GrabCountTextBox.TabIndex = 5
        Me.GrabCountTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GrabCountTextBox.WordWrap = False
        '
        'HeadingLabel
        '
        Me.HeadingLabel.Location = New System.Drawing.Point(190, 106)
        Me.HeadingLabel.Name = "HeadingLabel"
        Me.HeadingLabel.Size = New System.Drawing.Size(25, 20)
        Me.HeadingLabel.Text = "町域"
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(23, 5)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(25, 16)
        Me.TitleLabel.Text = "順位"
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.Location = New System.Drawing.Point(2, 5)
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.Size = New System.Drawing.Size(25, 16)
        Me.SubtitleLabel.Text = "県"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(2, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 20)
        Me.Label1.Text = "住所"
        '
        'lblZeefproefTitel
        '
        Me.lblZeefproefTitel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblZeefproefTitel.Location = New System.Drawing.Point(3, 67)
        Me.lblZeefproefTitel.Name = "lblZeefproefTitel"
        Me.lblZeefproefTitel.Size = New System.Drawing.Size(157, 20)
        Me.lblZeefproefTitel.Text = "送り先のお名前"
        '
        'lblBoringNaamText
        '
        Me.lblBoringNaamText.Location = New System.Drawing.Point(121, 44)
        Me.lblBoringNaamText.Name = "lblBoringNaamText"
        Me.lblBoringNaamText.Size = New System.Drawing.Size(44, 21)
        Me.lblBoringNaamText.Text = "番地"
        '
        'CountryLabel
        '
        Me.CountryLabel.Location = New System.Drawing.Point(2, 126)
        Me.CountryLabel.Name = "CountryLabel"
        Me.CountryLabel.Size = New System.Drawing.Size(157, 20)
        Me.CountryLabel.Text = "区"
        '
        'OwnerLabel
        '
        Me.OwnerLabel.Location = New System.Drawing.Point(2, 146)
        Me.OwnerLabel.Name = "OwnerLabel"
        Me.OwnerLabel.Size = New System.Drawing.Size(157, 20)
        Me.OwnerLabel.Text = "町"
        '
        'PriceLabel
        '
        Me.PriceLabel.Location = New System.Drawing.Point(2, 166)
        Me.PriceLabel.Name = "PriceLabel"
        Me.PriceLabel.Size = New System.Drawing.Size(104, 20)
        Me.PriceLabel.Text = "条丁目"
        '
        'ErrorLabel
        '
        Me.ErrorLabel.Location = New System.Drawing.Point(2, 226)
        Me.ErrorLabel.Name = "ErrorLabel"
        Me.ErrorLabel.Size = New System.Drawing.Size(165, 20)
        Me.ErrorLabel.Text = "変換補正住所"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(125, 166)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 20)
        Me.Label2.Text = "条丁目"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(125, 186)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 20)
        Me.Label3.Text = "番地"
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(2, 186)
        Me.TotalLabel.Name = "TotalLabel"
        Me.TotalLabel.Size = New System.Drawing.Size(133, 20)
        Me.TotalLabel.Text = "番地枝番など"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(125, 206)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 20)
        Me.Label4.Text = "番地"
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(2, 206)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(133, 20)
        Me.NoteLabel.Text = "番地枝番　西北"
        '
        'SieveTestForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ContentPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "SieveTestForm"
        Me.Text = "検索選択"
        Me.ContentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
