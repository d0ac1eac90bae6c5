' Builds the sample-entry screen in code: InitializeComponent creates every control, hangs the
' menu items into a three-level menu, adds all inputs to ContentPanel and sets their positions,
' sizes, tab order and length caps. Layout is suspended on the panel and the form during setup and
' resumed at the end, so nothing is laid out half-built. The form scales by DPI from a 96-dpi
' design, scrolls, previews keys and takes _mainMenu as its menu. The WithEvents fields declared
' after it let the class's handlers bind by Handles clauses, such as ecUnitButton.Click and
' SearchTextBox.TextChanged.
Namespace EvraNo
Partial Public Class EntryForm2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me._mainMenu = New System.Windows.Forms.MainMenu
        Me.barcodesMenuItem = New System.Windows.Forms.MenuItem
        Me.PrimaryMenuItem = New System.Windows.Forms.MenuItem
        Me.subMenuItem = New System.Windows.Forms.MenuItem
        Me.saveFileMenuItem = New System.Windows.Forms.MenuItem
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.odorTextBox = New System.Windows.Forms.TextBox
        Me.deviationTextBox = New System.Windows.Forms.TextBox
        Me.clarityComboBox = New System.Windows.Forms.ComboBox
        Me.groundWaterColorTextBox = New System.Windows.Forms.TextBox
        Me.inflowComboBox = New System.Windows.Forms.ComboBox
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox
        Me.clarityTextBox = New System.Windows.Forms.TextBox
        Me.CodeTextBox = New System.Windows.Forms.TextBox
        Me.pumpingTimeTextBox = New System.Windows.Forms.TextBox
        Me.DistanceUnitLabel = New System.Windows.Forms.Label
        Me.DistanceLabel = New System.Windows.Forms.Label
        Me.ValueTextBox = New System.Windows.Forms.TextBox
        Me.DateTextBox = New System.Windows.Forms.TextBox
        Me.SuffixTextBox = New System.Windows.Forms.TextBox
        Me.SlashLabel = New System.Windows.Forms.Label
        Me.pumpedVolumeUnitButton = New System.Windows.Forms.Button
        Me.phDecimalTextBox = New System.Windows.Forms.TextBox
        Me.ecUnitButton = New System.Windows.Forms.Button
        Me.SearchTextBox = New System.Windows.Forms.TextBox
        Me.temperatureTextBox = New System.Windows.Forms.TextBox
        Me.temperatureDecimalTextBox = New System.Windows.Forms.TextBox
        Me.TotalLabel = New System.Windows.Forms.Label
        Me.ReadingTextBox = New System.Windows.Forms.TextBox
        Me.LabelA = New System.Windows.Forms.Label
        Me.Road2Label = New System.Windows.Forms.Label
        Me.redoxTextBox = New System.Windows.Forms.TextBox
        Me.oxygenTextBox = New System.Windows.Forms.TextBox
        Me.phTextBox = New System.Windows.Forms.TextBox
        Me.RoadLabel = New System.Windows.Forms.Label
        Me.RoadHashLabel = New System.Windows.Forms.Label
        Me.temperaturePlusMinButton = New System.Windows.Forms.Button
        Me.NumberLabel = New System.Windows.Forms.Label
        Me.redoxDecimalTextBox = New System.Windows.Forms.TextBox
        Me.DistrictHashLabel = New System.Windows.Forms.Label
        Me.oxygenDecimalTextBox = New System.Windows.Forms.TextBox
        Me.SubDistrictHashLabel = New System.Windows.Forms.Label
        Me.VillageLabel = New System.Windows.Forms.Label
        Me.DistrictLabel = New System.Windows.Forms.Label
        Me.redoxPlusMinButton = New System.Windows.Forms.Button
        Me.SubDistrictLabel = New System.Windows.Forms.Label
        Me.mvpBpbButton = New System.Windows.Forms.Button
        Me.groundWaterUnitLabel = New System.Windows.Forms.Label
        Me.DateLabel = New System.Windows.Forms.Label
        Me.StateLabel = New System.Windows.Forms.Label
        Me.UnitLabel = New System.Windows.Forms.Label
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.CodeLabel = New System.Windows.Forms.Label
        Me.ValueLabel = New System.Windows.Forms.Label
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox
        Me.TypeComboBox = New System.Windows.Forms.ComboBox
        Me.CategoryLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.TypeLabel = New System.Windows.Forms.Label
        Me.FooterLabel = New System.Windows.Forms.Label
        Me.NameLabel = New System.Windows.Forms.Label
        Me.KeyboardInputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.barcodesMenuItem)
        Me._mainMenu.MenuItems.Add(Me.PrimaryMenuItem)
        '
        'barcodesMenuItem
        '
        Me.barcodesMenuItem.Text = "Help"
        '
        'PrimaryMenuItem
        '
        Me.PrimaryMenuItem.MenuItems.Add(Me.subMenuItem)
        Me.PrimaryMenuItem.Text = "Translation"
        '
        'subMenuItem
        '
        Me.subMenuItem.MenuItems.Add(Me.saveFileMenuItem)
        Me.subMenuItem.Text = "Help"
        '
        'saveFileMenuItem
        '
        Me.saveFileMenuItem.Text = "Print Invoice"
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.odorTextBox)
        Me.ContentPanel.Controls.Add(Me.deviationTextBox)
        Me.ContentPanel.Controls.Add(Me.CategoryComboBox)
        Me.ContentPanel.Controls.Add(Me.clarityTextBox)
        Me.ContentPanel.Controls.Add(Me.clarityComboBox)
        Me.ContentPanel.Controls.Add(Me.groundWaterColorTextBox)
        Me.ContentPanel.Controls.Add(Me.inflowComboBox)
        Me.ContentPanel.Controls.Add(Me.CodeTextBox)
        Me.ContentPanel.Controls.Add(Me.pumpingTimeTextBox)
        Me.ContentPanel.Controls.Add(Me.DistanceUnitLabel)
        Me.ContentPanel.Controls.Add(Me.DistanceLabel)
        Me.ContentPanel.Controls.Add(Me.ValueTextBox)
        Me.ContentPanel.Controls.Add(Me.DateTextBox)
        Me.ContentPanel.Controls.Add(Me.SuffixTextBox)
        Me.ContentPanel.Controls.Add(Me.SlashLabel)
        Me.ContentPanel.Controls.Add(Me.pumpedVolumeUnitButton)
        Me.ContentPanel.Controls.Add(Me.phDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.ecUnitButton)
        Me.ContentPanel.Controls.Add(Me.SearchTextBox)
        Me.ContentPanel.Controls.Add(Me.temperatureTextBox)
        Me.ContentPanel.Controls.Add(Me.temperatureDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.TotalLabel)
        Me.ContentPanel.Controls.Add(Me.ReadingTextBox)
        Me.ContentPanel.Controls.Add(Me.LabelA)
        Me.ContentPanel.Controls.Add(Me.Road2Label)
        Me.ContentPanel.Controls.Add(Me.redoxTextBox)
        Me.ContentPanel.Controls.Add(Me.oxygenTextBox)
        Me.ContentPanel.Controls.Add(Me.phTextBox)
        Me.ContentPanel.Controls.Add(Me.RoadLabel)
        Me.ContentPanel.Controls.Add(Me.RoadHashLabel)
        Me.ContentPanel.Controls.Add(Me.temperaturePlusMinButton)
        Me.ContentPanel.Controls.Add(Me.NumberLabel)
        Me.ContentPanel.Controls.Add(Me.redoxDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.DistrictHashLabel)
        Me.ContentPanel.Controls.Add(Me.oxygenDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.SubDistrictHashLabel)
        Me.ContentPanel.Controls.Add(Me.VillageLabel)
        Me.ContentPanel.Controls.Add(Me.DistrictLabel)
        Me.ContentPanel.Controls.Add(Me.redoxPlusMinButton)
        Me.ContentPanel.Controls.Add(Me.SubDistrictLabel)
        Me.ContentPanel.Controls.Add(Me.mvpBpbButton)
        Me.ContentPanel.Controls.Add(Me.groundWaterUnitLabel)
        Me.ContentPanel.Controls.Add(Me.DateLabel)
        Me.ContentPanel.Controls.Add(Me.StateLabel)
        Me.ContentPanel.Controls.Add(Me.UnitLabel)
        Me.ContentPanel.Controls.Add(Me.DescriptionLabel)
        Me.ContentPanel.Controls.Add(Me.CodeLabel)
        Me.ContentPanel.Controls.Add(Me.ValueLabel)
        Me.ContentPanel.Controls.Add(Me.DescriptionTextBox)
        Me.ContentPanel.Controls.Add(Me.TypeComboBox)
        Me.ContentPanel.Controls.Add(Me.CategoryLabel)
        Me.ContentPanel.Controls.Add(Me.StatusLabel)
        Me.ContentPanel.Controls.Add(Me.TitleLabel)
        Me.ContentPanel.Controls.Add(Me.TypeLabel)
        Me.ContentPanel.Controls.Add(Me.FooterLabel)
        Me.ContentPanel.Controls.Add(Me.NameLabel)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = "Panel1"
        Me.ContentPanel.Size = New System.Drawing.Size(240, 268)
        '
        'odorTextBox
        '
        Me.odorTextBox.Location = New System.Drawing.Point(111, 97)
        Me.odorTextBox.MaxLength = 100
        Me.odorTextBox.Name = "TextBox6"
        Me.odorTextBox.Size = New System.Drawing.Size(114, 21)
        Me.odorTextBox.TabIndex = 6
        '
        'deviationTextBox
        '
        Me.deviationTextBox.Location = New System.Drawing.Point(111, 78)
        Me.deviationTextBox.MaxLength = 100
        Me.deviationTextBox.Name = "TextBox14"
        Me.deviationTextBox.Size = New System.Drawing.Size(114, 21)
        Me.deviationTextBox.TabIndex = 1002
        Me.deviationTextBox.Visible = False
        '
        'clarityComboBox
        '
        Me.clarityComboBox.Location = New System.Drawing.Point(111, 59)
        Me.clarityComboBox.Name = "ComboBox5"
        Me.clarityComboBox.Size = New System.Drawing.Size(114, 22)
        Me.clarityComboBox.TabIndex = 3
        '
        'groundWaterColorTextBox
        '
        Me.groundWaterColorTextBox.Location = New System.Drawing.Point(111, 40)
        Me.groundWaterColorTextBox.MaxLength = 100
        Me.groundWaterColorTextBox.Name = "cbparentcat"
        Me.groundWaterColorTextBox.Size = New System.Drawing.Size(114, 21)
        Me.groundWaterColorTextBox.TabIndex = 1001
        Me.groundWaterColorTextBox.Visible = False
        '
        'inflowComboBox
        '
        Me.inflowComboBox.Location = New System.Drawing.Point(111, 21)
        Me.inflowComboBox.Name = "ComboBox1"
        Me.inflowComboBox.Size = New System.Drawing.Size(114, 22)
        Me.inflowComboBox.TabIndex = 1
        '
        'CategoryComboBox
        '
        Me.CategoryComboBox.Location = New System.Drawing.Point(111, 78)
        Me.CategoryComboBox.Name = "ComboBox2"
        Me.CategoryComboBox.Size = New System.Drawing.Size(114, 22)
        Me.CategoryComboBox.TabIndex = 5
        '
        'clarityTextBox
        '
        Me.clarityTextBox.Location = New System.Drawing.Point(111, 59)
        Me.clarityTextBox.MaxLength = 100
        Me.clarityTextBox.Name = "txtrootcat"
        Me.clarityTextBox.Size = New System.Drawing.Size(99, 21)
        Me.clarityTextBox.TabIndex = 4
        '
        'CodeTextBox
        '
        Me.CodeTextBox.Location = New System.Drawing.Point(170, 161)
        Me.CodeTextBox.MaxLength = 5
        Me.CodeTextBox.Multiline = True
        Me.CodeTextBox.Name = "TextBox25"
        Me.CodeTextBox.Size = New System.Drawing.Size(44, 21)
        Me.CodeTextBox.TabIndex = 11
        Me.CodeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pumpingTimeTextBox
        '
        Me.pumpingTimeTextBox.Location = New System.Drawing.Point(120, 141)
        Me.pumpingTimeTextBox.MaxLength = 5
        Me.pumpingTimeTextBox.Multiline = True
        Me.pumpingTimeTextBox.Name = "TextBox4"
        Me.pumpingTimeTextBox.Size = New System.Drawing.Size(44, 21)
        Me.pumpingTimeTextBox.TabIndex = 9
        Me.pumpingTimeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DistanceUnitLabel
        '
        Me.DistanceUnitLabel.Location = New System.Drawing.Point(165, 143)
        Me.DistanceUnitLabel.Name = "TextBox5"
        Me.DistanceUnitLabel.Size = New System.Drawing.Size(25, 22)
        Me.DistanceUnitLabel.Text = "กม."
        '
        'DistanceLabel
        '
        Me.DistanceLabel.Location = New System.Drawing.Point(1, 143)
        Me.DistanceLabel.Name = "TextBox13"
        Me.DistanceLabel.Size = New System.Drawing.Size(112, 21)
        Me.DistanceLabel.Text = "ถ.บนเส้นชน:"
        '
        'ValueTextBox
        '
        Me.ValueTextBox.Location = New System.Drawing.Point(120, 161)
        Me.ValueTextBox.MaxLength = 5
        Me.ValueTextBox.Multiline = True
        Me.ValueTextBox.Name = "TextBox20"
        Me.ValueTextBox.Size = New System.Drawing.Size(44, 21)
        Me.ValueTextBox.TabIndex = 10
        Me.ValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DateTextBox
        '
        Me.DateTextBox.Location = New System.Drawing.Point(100, 181)
        Me.DateTextBox.MaxLength = 5
        Me.DateTextBox.Multiline = True
        Me.DateTextBox.Name = "TextBox15"
        Me.DateTextBox.Size = New System.Drawing.Size(43, 21)
        Me.DateTextBox.TabIndex = 12
        Me.DateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SuffixTextBox
        '
        Me.SuffixTextBox.Location = New System.Drawing.Point(147, 181)
        Me.SuffixTextBox.MaxLength = 1
        Me.SuffixTextBox.Multiline = True
        Me.SuffixTextBox.Name = "TextBox21"
        Me.SuffixTextBox.Size = New System.Drawing.Size(17, 21)
        Me.SuffixTextBox.TabIndex = 13
        '
        'SlashLabel
        '
        Me.SlashLabel.Location = New System.Drawing.Point(142, 183)
        Me.SlashLabel.Name = "TextBox30"
        Me.SlashLabel.Size = New System.Drawing.Size(10, 20)
        Me.SlashLabel.Text = "/"
        '
        'pumpedVolumeUnitButton
        '
        Me.pumpedVolumeUnitButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.pumpedVolumeUnitButton.Location = New System.Drawing.Point(163, 121)
        Me.pumpedVolumeUnitButton.Name = "Button2"
        Me.pumpedVolumeUnitButton.Size = New System.Drawing.Size(27, 21)
        Me.pumpedVolumeUnitButton.TabIndex = 8
        Me.pumpedVolumeUnitButton.Text = "กม."
        '
        'phDecimalTextBox
        '
        Me.phDecimalTextBox.Location = New System.Drawing.Point(53, 206)
        Me.phDecimalTextBox.MaxLength = 1
        Me.phDecimalTextBox.Multiline = True
        Me.phDecimalTextBox.Name = "TextBox26"
        Me.phDecimalTextBox.Size = New System.Drawing.Size(17, 21)
        Me.phDecimalTextBox.TabIndex = 16
        '
        'ecUnitButton
        '
        Me.ecUnitButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ecUnitButton.Location = New System.Drawing.Point(69, 226)
        Me.ecUnitButton.Name = "Button3"
        Me.ecUnitButton.Size = New System.Drawing.Size(44, 21)
        Me.ecUnitButton.TabIndex = 21
        Me.ecUnitButton.Text = "Button3"
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Location = New System.Drawing.Point(18, 226)
        Me.SearchTextBox.MaxLength = 6
        Me.SearchTextBox.Multiline = True
        Me.SearchTextBox.Name = "TextBox27"
        Me.SearchTextBox.Size = New System.Drawing.Size(53, 21)
        Me.SearchTextBox.TabIndex = 19
        Me.SearchTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'temperatureTextBox
        '
        Me.temperatureTextBox.Location = New System.Drawing.Point(18, 246)
        Me.temperatureTextBox.MaxLength = 3
        Me.temperatureTextBox.Multiline = True
        Me.temperatureTextBox.Name = "TextBox31"
        Me.temperatureTextBox.Size = New System.Drawing.Size(30, 21)
        Me.temperatureTextBox.TabIndex = 26
        Me.temperatureTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.temperatureTextBox.WordWrap = False
        '
        'temperatureDecimalTextBox
        '
        Me.temperatureDecimalTextBox.Location = New System.Drawing.Point(53, 246)
        Me.temperatureDecimalTextBox.MaxLength = 1
        Me.temperatureDecimalTextBox.Multiline = True
        Me.temperatureDecimalTextBox.Name = "TextBox10"
        Me.temperatureDecimalTextBox.Size = New System.Drawing.Size(17, 21)
        Me.temperatureDecimalTextBox.TabIndex = 27
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(48, 248)
        Me.TotalLabel.Name = "Label2"
        Me.TotalLabel.Size = New System.Drawing.Size(10, 19)
        Me.TotalLabel.Text = "/"
        '
        'ReadingTextBox
        '
        Me.ReadingTextBox.Location = New System.Drawing.Point(53, 226)
        Me.ReadingTextBox.MaxLength = 1
        Me.ReadingTextBox.Multiline = True
        Me.ReadingTextBox.Name = "TextBox33"
        Me.ReadingTextBox.Size = New System.Drawing.Size(17, 21)
        Me.ReadingTextBox.TabIndex = 20
        '
        'LabelA
        '
        Me.LabelA.Location = New System.Drawing.Point(48, 228)
        Me.LabelA.Name = "Label1"
        Me.LabelA.Size = New System.Drawing.Size(10, 20)
        Me.LabelA.Text = "#"
        '
        'Road2Label
        '
        Me.Road2Label.Location = New System.Drawing.Point(69, 247)
        Me.Road2Label.Name = "Label31"
        Me.Road2Label.Size = New System.Drawing.Size(26, 20)
        Me.Road2Label.Text = "ถ.2"
        '
        'redoxTextBox
        '
        Me.redoxTextBox.Location = New System.Drawing.Point(160, 226)
        Me.redoxTextBox.MaxLength = 3
        Me.redoxTextBox.Multiline = True
        Me.redoxTextBox.Name = "TextBox3"
        Me.redoxTextBox.Size = New System.Drawing.Size(30, 21)
        Me.redoxTextBox.TabIndex = 23
        Me.redoxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'oxygenTextBox
        '
        Me.oxygenTextBox.Location = New System.Drawing.Point(160, 206)
        Me.oxygenTextBox.MaxLength = 3
        Me.oxygenTextBox.Multiline = True
        Me.oxygenTextBox.Name = "TextBox28"
        Me.oxygenTextBox.Size = New System.Drawing.Size(30, 21)
        Me.oxygenTextBox.TabIndex = 17
        Me.oxygenTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'phTextBox
        '
        Me.phTextBox.Location = New System.Drawing.Point(18, 206)
        Me.phTextBox.MaxLength = 2
        Me.phTextBox.Multiline = True
        Me.phTextBox.Name = "TextBox29"
        Me.phTextBox.Size = New System.Drawing.Size(30, 21)
        Me.phTextBox.TabIndex = 15
        Me.phTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RoadLabel
        '
        Me.RoadLabel.Location = New System.Drawing.Point(1, 207)
        Me.RoadLabel.Name = "Label27"
        Me.RoadLabel.Size = New System.Drawing.Size(25, 21)
        Me.RoadLabel.Text = "ถ."
        '
        'RoadHashLabel
        '
        Me.RoadHashLabel.Location = New System.Drawing.Point(48, 208)
        Me.RoadHashLabel.Name = "Label28"
        Me.RoadHashLabel.Size = New System.Drawing.Size(10, 20)
        Me.RoadHashLabel.Text = "#"
        '
        'temperaturePlusMinButton
        '
        Me.temperaturePlusMinButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.temperaturePlusMinButton.Location = New System.Drawing.Point(0, 246)
        Me.temperaturePlusMinButton.Name = "Button5"
        Me.temperaturePlusMinButton.Size = New System.Drawing.Size(23, 21)
        Me.temperaturePlusMinButton.TabIndex = 25
        Me.temperaturePlusMinButton.Text = "..."
        '
        'NumberLabel
        '
        Me.NumberLabel.Location = New System.Drawing.Point(1, 227)
        Me.NumberLabel.Name = "Label29"
        Me.NumberLabel.Size = New System.Drawing.Size(25, 21)
        Me.NumberLabel.Text = "เลขที่"
        '
        'redoxDecimalTextBox
        '
        Me.redoxDecimalTextBox.Location = New System.Drawing.Point(194, 226)
        Me.redoxDecimalTextBox.MaxLength = 1
        Me.redoxDecimalTextBox.Multiline = True
        Me.redoxDecimalTextBox.Name = "TextBox35"
        Me.redoxDecimalTextBox.Size = New System.Drawing.Size(17, 21)
        Me.redoxDecimalTextBox.TabIndex = 24
        '
        'DistrictHashLabel
        '
        Me.DistrictHashLabel.Location = New System.Drawing.Point(189, 228)
        Me.DistrictHashLabel.Name = "Label30"
        Me.DistrictHashLabel.Size = New System.Drawing.Size(10, 20)
        Me.DistrictHashLabel.Text = "#"
        '
        'oxygenDecimalTextBox
        '
        Me.oxygenDecimalTextBox.Location = New System.Drawing.Point(194, 206)
        Me.oxygenDecimalTextBox.MaxLength = 1
        Me.oxygenDecimalTextBox.Multiline = True
        Me.oxygenDecimalTextBox.Name = "TextBox22"
        Me.oxygenDecimalTextBox.Size = New System.Drawing.Size(17, 21)
        Me.oxygenDecimalTextBox.TabIndex = 18
        '
        'SubDistrictHashLabel
        '
        Me.SubDistrictHashLabel.Location = New System.Drawing.Point(189, 208)
        Me.SubDistrictHashLabel.Name = "Label22"
        Me.SubDistrictHashLabel.Size = New System.Drawing.Size(10, 20)
        Me.SubDistrictHashLabel.Text = "#"
        '
        'VillageLabel
        '
        Me.VillageLabel.Location = New System.Drawing.Point(211, 207)
        Me.VillageLabel.Name = "Label26"
        Me.VillageLabel.Size = New System.Drawing.Size(29, 20)
        Me.VillageLabel.Text = "หมู่บ้าน"
        '
        'DistrictLabel
        '
        Me.DistrictLabel.Location = New System.Drawing.Point(211, 227)
        Me.DistrictLabel.Name = "Label16"
        Me.DistrictLabel.Size = New System.Drawing.Size(25, 21)
        Me.DistrictLabel.Text = "อำเภอ"
        '
        'redoxPlusMinButton
        '
        Me.redoxPlusMinButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.redoxPlusMinButton.Location = New System.Drawing.Point(114, 226)
        Me.redoxPlusMinButton.Name = "Button1"
        Me.redoxPlusMinButton.Size = New System.Drawing.Size(53, 21)
        Me.redoxPlusMinButton.TabIndex = 22
        Me.redoxPlusMinButton.Text = "ค้นหา"
        '
        'SubDistrictLabel
        '
        Me.SubDistrictLabel.Location = New System.Drawing.Point(129, 207)
        Me.SubDistrictLabel.Name = "Label14"
        Me.SubDistrictLabel.Size = New System.Drawing.Size(25, 21)
        Me.SubDistrictLabel.Text = "ตำบล"
        '
        'mvpBpbButton
        '
        Me.mvpBpbButton.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.mvpBpbButton.Location = New System.Drawing.Point(190, 181)
        Me.mvpBpbButton.Name = "Label18"
        Me.mvpBpbButton.Size = New System.Drawing.Size(34, 19)
        Me.mvpBpbButton.TabIndex = 14
        Me.mvpBpbButton.Text = "ถนน"
        '
        'groundWaterUnitLabel
        '
        Me.groundWaterUnitLabel.Location = New System.Drawing.Point(166, 183)
        Me.groundWaterUnitLabel.Name = "Label9"
        Me.groundWaterUnitLabel.Size = New System.Drawing.Size(52, 21)
        Me.groundWaterUnitLabel.Text = "รหัสไปรษณีย์"
        '
        'DateLabel
        '
        Me.DateLabel.Location = New System.Drawing.Point(0, 183)
        Me.DateLabel.Name = "Label3"
        Me.DateLabel.Size = New System.Drawing.Size(113, 21)
        Me.DateLabel.Text = "เขต/แขวง: อำเภอ-ตำบล"
        '
        'StateLabel
        '
        Me.StateLabel.Location = New System.Drawing.Point(1, 24)
        Me.StateLabel.Name = "Label21"
        Me.StateLabel.Size = New System.Drawing.Size(93, 21)
        Me.StateLabel.Text = "รหัสตำแหน่ง/ประจำ"
        '
        'UnitLabel
        '
        Me.UnitLabel.Location = New System.Drawing.Point(1, 63)
        Me.UnitLabel.Name = "Label32"
        Me.UnitLabel.Size = New System.Drawing.Size(77, 20)
        Me.UnitLabel.Text = "ตำแหน่งรอง"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(164, 163)
        Me.DescriptionLabel.Name = "Label33"
        Me.DescriptionLabel.Size = New System.Drawing.Size(25, 22)
        Me.DescriptionLabel.Text = "ซอย"
        '
        'CodeLabel
        '
        Me.CodeLabel.Location = New System.Drawing.Point(215, 164)
        Me.CodeLabel.Name = "txttotal"
        Me.CodeLabel.Size = New System.Drawing.Size(25, 22)
        Me.CodeLabel.Text = "ม."
        '
        'ValueLabel
        '
        Me.ValueLabel.Location = New System.Drawing.Point(1, 163)
        Me.ValueLabel.Name = "Label36"
        Me.ValueLabel.Size = New System.Drawing.Size(112, 21)
        Me.ValueLabel.Text = "หมู่ที่"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(120, 121)
        Me.DescriptionTextBox.MaxLength = 5
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = ""
        Me.DescriptionTextBox.Size = New System.Drawing.Size(44, 21)
        Me.DescriptionTextBox.TabIndex = 7
        Me.DescriptionTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TypeComboBox
        '
        Me.TypeComboBox.Location = New System.Drawing.Point(111, 40)
        Me.TypeComboBox.Name = ""
        Me.TypeComboBox.Size = New System.Drawing.Size(114, 22)
        Me.TypeComboBox.TabIndex = 2
        '
        'CategoryLabel
        '
        Me.CategoryLabel.Location = New System.Drawing.Point(1, 103)
        Me.CategoryLabel.Name = ""
        Me.CategoryLabel.Size = New System.Drawing.Size(112, 21)
        Me.CategoryLabel.Text = ""
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(1, 83)
        Me.StatusLabel.Name = "Label37"
        Me.StatusLabel.Size = New System.Drawing.Size(112, 21)
        Me.StatusLabel.Text = "รหัสจังหวัด"
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(1, 3)
        Me.TitleLabel.Name = "lbltitle"
        Me.TitleLabel.Size = New System.Drawing.Size(235, 18)
        Me.TitleLabel.Text = "สินค้าเลือก เขตการขายของผู้ปกครอง"
        '
        'TypeLabel
        '
        Me.TypeLabel.Location = New System.Drawing.Point(1, 123)
        Me.TypeLabel.Name = "Label17"
        Me.TypeLabel.Size = New System.Drawing.Size(137, 21)
        Me.TypeLabel.Text = "ถ.บนเส้น/ถนนบน"
        '
        'FooterLabel
        '
        Me.FooterLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.FooterLabel.Location = New System.Drawing.Point(89, 252)
        Me.FooterLabel.Name = "cbtocat"
        Me.FooterLabel.Size = New System.Drawing.Size(148, 15)
        Me.FooterLabel.Text = "สถานที่อ่านมิเตอร์เดิม"
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(1, 43)
        Me.NameLabel.Name = ""
        Me.NameLabel.Size = New System.Drawing.Size(112, 21)
        Me.NameLabel.Text = ""
        '
        'EntryForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ContentPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = "frm32"
        Me.Text = "นัดหมาย"
        Me.ContentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    ''' <summary>
    ''' Top-level menu entry with no child items, so a Click handler on it would fire directly when
    ''' tapped.
    ''' </summary>
    Friend WithEvents barcodesMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PrimaryMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Nested menu chain: PrimaryMenuItem holds this item, which in turn holds saveFileMenuItem, giving
    ''' three levels; handlers must go by these fields, not by the captions, which do not match the
    ''' names.
    ''' </summary>
    Friend WithEvents subMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Its Click runs OnSaveClick, which commits the sample edits before calling MainForm2's save.
    ''' </summary>
    Friend WithEvents saveFileMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Every input control is added to this 240 by 268 panel, which fills the client area;
    ''' AutoScroll on the form lets the panel scroll when the keyboard covers part of the screen.
    ''' </summary>
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents odorTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Starts hidden with TabIndex 1002 and sits at the same position as CategoryComboBox, so
    ''' showing it places it over that combo box.
    ''' </summary>
    Friend WithEvents deviationTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' clarityTextBox sits at the same point but is 99 rather than 114 pixels wide, so the combo's
    ''' right 15 pixels stay clear of it; a selection here is copied into that text box.
    ''' </summary>
    Friend WithEvents clarityComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Also hidden at start (TabIndex 1001), placed at the same point as TypeComboBox.
    ''' </summary>
    Friend WithEvents groundWaterColorTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Filled with six fixed entries, then set on load to the sample's Pouring value.
    ''' </summary>
    Friend WithEvents inflowComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents clarityTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The numeric-style boxes from here to DateTextBox allow at most 5 characters, are
    ''' right-aligned and set to Multiline.
    ''' </summary>
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents pumpingTimeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DistanceUnitLabel As System.Windows.Forms.Label
    Friend WithEvents DistanceLabel As System.Windows.Forms.Label
    Friend WithEvents ValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DateTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Single-character box after the "/" of SlashLabel, so DateTextBox and this box form a value
    ''' of the form 12345/X.
    ''' </summary>
    Friend WithEvents SuffixTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SlashLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Each click runs ShiftDecimalPoint, which flips this caption and scales DescriptionTextBox by
    ''' 100.
    ''' </summary>
    Friend WithEvents pumpedVolumeUnitButton As System.Windows.Forms.Button
    Friend WithEvents phDecimalTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The designer caption "Button3" stays unless the stored EC unit matches one of the three
    ''' checks on load; each click runs ApplyUnitPrefix.
    ''' </summary>
    Friend WithEvents ecUnitButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Longest of the small entry boxes, capped at 6 characters.
    ''' </summary>
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Capped at 3 characters with WordWrap off, so a short entry stays on one line.
    ''' </summary>
    Friend WithEvents temperatureTextBox As System.Windows.Forms.TextBox
    Friend WithEvents temperatureDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' One-character EC fraction box; while blnTextBoxChanged is True, each change is written back
    ''' into EC.
    ''' </summary>
    Friend WithEvents ReadingTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' At the design width of 53 the EC whole-part box spans x 18 to 71 and covers this "#" at 48.
    ''' A unit that sets width 30 with a pixel factor of 1 makes it end exactly at 48.
    ''' </summary>
    Friend WithEvents LabelA As System.Windows.Forms.Label
    Friend WithEvents Road2Label As System.Windows.Forms.Label
    ''' <summary>
    ''' Redox and oxygen boxes take 3 characters each, and each is followed by a
    ''' 1-character box after a "#" label.
    ''' </summary>
    Friend WithEvents redoxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents oxygenTextBox As System.Windows.Forms.TextBox
    Friend WithEvents phTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RoadLabel As System.Windows.Forms.Label
    Friend WithEvents RoadHashLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Spans x 0 to 23, overlapping temperatureTextBox from x 18; load sets its caption from the
    ''' normalized temperature.
    ''' </summary>
    Friend WithEvents temperaturePlusMinButton As System.Windows.Forms.Button
    Friend WithEvents NumberLabel As System.Windows.Forms.Label
    Friend WithEvents redoxDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DistrictHashLabel As System.Windows.Forms.Label
    Friend WithEvents oxygenDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SubDistrictHashLabel As System.Windows.Forms.Label
    Friend WithEvents VillageLabel As System.Windows.Forms.Label
    Friend WithEvents DistrictLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Spans x 114 to 167, overlapping redoxTextBox from x 160.
    ''' </summary>
    Friend WithEvents redoxPlusMinButton As System.Windows.Forms.Button
    Friend WithEvents SubDistrictLabel As System.Windows.Forms.Label
    Friend WithEvents mvpBpbButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Load replaces this designer text only when the normalized groundwater depth matches.
    ''' </summary>
    Friend WithEvents groundWaterUnitLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents ValueLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds the pumped volume. On load a stored volume over five characters loses its last two, so
    ''' a 7-character value arrives as 5 and fits this cap.
    ''' </summary>
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CategoryLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Load replaces this text with the drilling and gauge-tube header.
    ''' </summary>
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Uses an 8-point font, right-aligned; load fills it with the sample's creation day, month,
    ''' year and time.
    ''' </summary>
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Soft input panel tied to _components; with KeyPreview set on the form, key presses reach the
    ''' form before the focused control.
    ''' </summary>
    Friend WithEvents KeyboardInputPanel As Microsoft.WindowsCE.Forms.InputPanel

End Class
End Namespace
