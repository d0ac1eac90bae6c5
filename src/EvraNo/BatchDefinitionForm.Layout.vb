' Builds a scrolling Windows CE data-entry form. It sets up a two-entry main menu with nested
' submenus and a soft input panel. One panel holds the labels, combo boxes, text boxes and the
' button. Every caption, control name and font name is fetched at run time through decoder calls
' rather than written as literals. Layout is suspended while the panel is filled and resumed at
' the end.
Namespace EvraNo
Partial Class BatchDefinitionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NextMenuItem sits at the top level; SecondMenuItem nests EditMenuItem, which holds
    ''' ViewPlanMenuItem, and ThirdMenuItem, which holds SaveMenuItem.
    ''' </summary>
    Friend WithEvents NextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SecondMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ViewPlanMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ThirdMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Built with the components container, so it is disposed along with that container.
    ''' </summary>
    Friend WithEvents SoftInputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The four combo boxes stack at y 61, 80, 99 and 118 with tab indexes 2 to 5, right after
    ''' InspectorComboBox at 1.
    ''' </summary>
    Friend WithEvents FirstComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents SecondComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents FourthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents EleventhLabel As System.Windows.Forms.Label
    Friend WithEvents TwelfthLabel As System.Windows.Forms.Label
    Friend WithEvents ThirteenthLabel As System.Windows.Forms.Label
    Friend WithEvents FourteenthLabel As System.Windows.Forms.Label
    Friend WithEvents FifteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SixteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventeenthLabel As System.Windows.Forms.Label
    Friend WithEvents EighteenthLabel As System.Windows.Forms.Label
    Friend WithEvents NineteenthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentiethLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFirstLabel As System.Windows.Forms.Label
    Friend WithEvents TwentySecondLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyThirdLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFourthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFifthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentySixthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentySeventhLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' FirstTextBox and RemarkTextBox share a light green background, accept two characters and
    ''' align right; they take tab indexes 11 and 12.
    ''' </summary>
    Friend WithEvents FirstTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Accepts up to four characters and is last in the visible tab order, at 13.
    ''' </summary>
    Friend WithEvents SecondTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Tab index 10 places it between the reference box at 9 and FirstTextBox at 11.
    ''' </summary>
    Friend WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents TwentyEighthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyNinthLabel As System.Windows.Forms.Label
    Friend WithEvents ThirtiethLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' At 224 by 487 it is taller than the 268-pixel client area, and the form's AutoScroll lets
    ''' the user scroll to the lower rows.
    ''' </summary>
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Starts hidden, one pixel off InspectorComboBox's spot; tab index 1001 keeps it behind every
    ''' visible control.
    ''' </summary>
    Friend WithEvents NumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InspectorComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents SizeLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' These four start hidden, each almost over one of the four combo boxes, with tab indexes 1005
    ''' down to 1002.
    ''' </summary>
    Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HeightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OperatorLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Several labels use a white background with right-aligned text, forming value fields beside a
    ''' caption on the same row.
    ''' </summary>
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents FormLabel As System.Windows.Forms.Label
    Friend WithEvents ResultLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents WeightLabel As System.Windows.Forms.Label
    Friend WithEvents TemperatureLabel As System.Windows.Forms.Label
    Friend WithEvents HumidityLabel As System.Windows.Forms.Label
    Friend WithEvents ShiftLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents PlanLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents BatchLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' This box and the description, batch and reference boxes share row y 137 and accept two
    ''' characters each. Their tab order 6 to 9 runs left to right, with small labels placed between
    ''' them.
    ''' </summary>
    Friend WithEvents SampleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
    Friend WithEvents BatchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ModeLabel As System.Windows.Forms.Label
    Friend WithEvents ReferenceTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The form sets KeyPreview, so keys reach its own handlers before the focused control, and
    ''' scales by DPI against a 96-dpi base.
    ''' </summary>
    Friend WithEvents TypeLabel As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Me._mainMenu = New System.Windows.Forms.MainMenu
        Me.NextMenuItem = New System.Windows.Forms.MenuItem
        Me.SecondMenuItem = New System.Windows.Forms.MenuItem
        Me.EditMenuItem = New System.Windows.Forms.MenuItem
        Me.ViewPlanMenuItem = New System.Windows.Forms.MenuItem
        Me.ThirdMenuItem = New System.Windows.Forms.MenuItem
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem
        Me.SoftInputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.FirstLabel = New System.Windows.Forms.Label
        Me.SecondLabel = New System.Windows.Forms.Label
        Me.FirstComboBox = New System.Windows.Forms.ComboBox
        Me.ThirdLabel = New System.Windows.Forms.Label
        Me.SecondComboBox = New System.Windows.Forms.ComboBox
        Me.FourthLabel = New System.Windows.Forms.Label
        Me.ThirdComboBox = New System.Windows.Forms.ComboBox
        Me.FifthLabel = New System.Windows.Forms.Label
        Me.FourthComboBox = New System.Windows.Forms.ComboBox
        Me.SixthLabel = New System.Windows.Forms.Label
        Me.SeventhLabel = New System.Windows.Forms.Label
        Me.EighthLabel = New System.Windows.Forms.Label
        Me.NinthLabel = New System.Windows.Forms.Label
        Me.TenthLabel = New System.Windows.Forms.Label
        Me.EleventhLabel = New System.Windows.Forms.Label
        Me.TwelfthLabel = New System.Windows.Forms.Label
        Me.ThirteenthLabel = New System.Windows.Forms.Label
        Me.FourteenthLabel = New System.Windows.Forms.Label
        Me.FifteenthLabel = New System.Windows.Forms.Label
        Me.SixteenthLabel = New System.Windows.Forms.Label
        Me.SeventeenthLabel = New System.Windows.Forms.Label
        Me.EighteenthLabel = New System.Windows.Forms.Label
        Me.NineteenthLabel = New System.Windows.Forms.Label
        Me.TwentiethLabel = New System.Windows.Forms.Label
        Me.TwentyFirstLabel = New System.Windows.Forms.Label
        Me.TwentySecondLabel = New System.Windows.Forms.Label
        Me.TwentyThirdLabel = New System.Windows.Forms.Label
        Me.TwentyFourthLabel = New System.Windows.Forms.Label
        Me.TwentyFifthLabel = New System.Windows.Forms.Label
        Me.TwentySixthLabel = New System.Windows.Forms.Label
        Me.TwentySeventhLabel = New System.Windows.Forms.Label
        Me.FirstTextBox = New System.Windows.Forms.TextBox
        Me.SecondTextBox = New System.Windows.Forms.TextBox
        Me.FirstButton = New System.Windows.Forms.Button
        Me.TwentyEighthLabel = New System.Windows.Forms.Label
        Me.TwentyNinthLabel = New System.Windows.Forms.Label
        Me.ThirtiethLabel = New System.Windows.Forms.Label
        Me.MainPanel = New System.Windows.Forms.Panel
        Me.NumberTextBox = New System.Windows.Forms.TextBox
        Me.InspectorComboBox = New System.Windows.Forms.ComboBox
        Me.FooterLabel = New System.Windows.Forms.Label
        Me.SizeLabel = New System.Windows.Forms.Label
        Me.ErrorLabel = New System.Windows.Forms.Label
        Me.CountLabel = New System.Windows.Forms.Label
        Me.TotalLabel = New System.Windows.Forms.Label
        Me.QuantityTextBox = New System.Windows.Forms.TextBox
        Me.LengthTextBox = New System.Windows.Forms.TextBox
        Me.WidthTextBox = New System.Windows.Forms.TextBox
        Me.HeightTextBox = New System.Windows.Forms.TextBox
        Me.RemarkTextBox = New System.Windows.Forms.TextBox
        Me.OperatorLabel = New System.Windows.Forms.Label
        Me.DateLabel = New System.Windows.Forms.Label
        Me.FormLabel = New System.Windows.Forms.Label
        Me.ResultLabel = New System.Windows.Forms.Label
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.WeightLabel = New System.Windows.Forms.Label
        Me.TemperatureLabel = New System.Windows.Forms.Label
        Me.HumidityLabel = New System.Windows.Forms.Label
        Me.ShiftLabel = New System.Windows.Forms.Label
        Me.UnitLabel = New System.Windows.Forms.Label
        Me.PlanLabel = New System.Windows.Forms.Label
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.CodeLabel = New System.Windows.Forms.Label
        Me.BatchLabel = New System.Windows.Forms.Label
        Me.SampleTextBox = New System.Windows.Forms.TextBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox
        Me.ProgressLabel = New System.Windows.Forms.Label
        Me.BatchTextBox = New System.Windows.Forms.TextBox
        Me.ModeLabel = New System.Windows.Forms.Label
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox
        Me.TypeLabel = New System.Windows.Forms.Label
        Me.MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.NextMenuItem)
        Me._mainMenu.MenuItems.Add(Me.SecondMenuItem)
        '
        'NextMenuItem
        '
        Me.NextMenuItem.Text = Global.Resources.StringDecoder.GetString(1261223048)
        '
        'SecondMenuItem
        '
        Me.SecondMenuItem.MenuItems.Add(Me.EditMenuItem)
        Me.SecondMenuItem.MenuItems.Add(Me.ThirdMenuItem)
        Me.SecondMenuItem.Text = Global.Resources.StringDecoder3.GetString(1261222978)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.MenuItems.Add(Me.ViewPlanMenuItem)
        Me.EditMenuItem.Text = Global.Resources.StringDecoder3.GetString(1261223346)
        '
        'ViewPlanMenuItem
        '
        Me.ViewPlanMenuItem.Text = Global.Resources.StringDecoder.GetString(1261223331)
        '
        'ThirdMenuItem
        '
        Me.ThirdMenuItem.MenuItems.Add(Me.SaveMenuItem)
        Me.ThirdMenuItem.Text = Global.Resources.StringDecoder.GetString(1261222958)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Text = Global.Resources.CharTable.Decrypt(1261223013)
        '
        'FirstLabel
        '
        Me.FirstLabel.Location = New System.Drawing.Point(4, 463)
        Me.FirstLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490695559)
        Me.FirstLabel.Size = New System.Drawing.Size(104, 21)
        Me.FirstLabel.Text = Global.Resources.StringDecoder3.GetString(1261223518)
        '
        'SecondLabel
        '
        Me.SecondLabel.Location = New System.Drawing.Point(4, 64)
        Me.SecondLabel.Name = Global.Resources.StringDecoder.GetString(1261223499)
        Me.SecondLabel.Size = New System.Drawing.Size(64, 20)
        Me.SecondLabel.Text = Global.Resources.StringDecoder2.Decode(1261223535)
        '
        'FirstComboBox
        '
        Me.FirstComboBox.Location = New System.Drawing.Point(72, 61)
        Me.FirstComboBox.Name = Global.[Shared].StringDecoder.Decode(490695585)
        Me.FirstComboBox.Size = New System.Drawing.Size(149, 22)
        Me.FirstComboBox.TabIndex = 2
        '
        'ThirdLabel
        '
        Me.ThirdLabel.Location = New System.Drawing.Point(4, 83)
        Me.ThirdLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223500)
        Me.ThirdLabel.Size = New System.Drawing.Size(77, 20)
        Me.ThirdLabel.Text = Global.Resources.StringDecoder.GetString(1261223498)
        '
        'SecondComboBox
        '
        Me.SecondComboBox.Location = New System.Drawing.Point(72, 80)
        Me.SecondComboBox.Name = Global.Resources.StringDecoder2.Decode(1261223325)
        Me.SecondComboBox.Size = New System.Drawing.Size(149, 22)
        Me.SecondComboBox.TabIndex = 3
        '
        'FourthLabel
        '
        Me.FourthLabel.Location = New System.Drawing.Point(4, 102)
        Me.FourthLabel.Name = Global.[Shared].StringDecoder.Decode(490695584)
        Me.FourthLabel.Size = New System.Drawing.Size(77, 20)
        Me.FourthLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223503)
        '
        'ThirdComboBox
        '
        Me.ThirdComboBox.Location = New System.Drawing.Point(72, 99)
        Me.ThirdComboBox.Name = Global.Resources.StringDecoder.GetString(1261223509)
        Me.ThirdComboBox.Size = New System.Drawing.Size(149, 22)
        Me.ThirdComboBox.TabIndex = 4
        '
        'FifthLabel
        '
        Me.FifthLabel.Location = New System.Drawing.Point(4, 121)
        Me.FifthLabel.Name = Global.Resources.StringDecoder2.Decode(1261223328)
        Me.FifthLabel.Size = New System.Drawing.Size(77, 20)
        Me.FifthLabel.Text = Global.[Shared].StringDecoder.Decode(490695587)
        '
        'FourthComboBox
        '
        Me.FourthComboBox.Location = New System.Drawing.Point(72, 118)
        Me.FourthComboBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223502)
        Me.FourthComboBox.Size = New System.Drawing.Size(149, 22)
        Me.FourthComboBox.TabIndex = 5
        '
        'SixthLabel
        '
        Me.SixthLabel.Location = New System.Drawing.Point(4, 363)
        Me.SixthLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490695591)
        Me.SixthLabel.Size = New System.Drawing.Size(148, 20)
        Me.SixthLabel.Text = Global.Resources.StringDecoder.GetString(1261223508)
        '
        'SeventhLabel
        '
        Me.SeventhLabel.Location = New System.Drawing.Point(177, 363)
        Me.SeventhLabel.Name = Global.Resources.StringDecoder.GetString(1261223511)
        Me.SeventhLabel.Size = New System.Drawing.Size(34, 20)
        Me.SeventhLabel.Text = Global.Resources.StringDecoder2.Decode(1261223113)
        '
        'EighthLabel
        '
        Me.EighthLabel.BackColor = System.Drawing.Color.White
        Me.EighthLabel.Location = New System.Drawing.Point(107, 363)
        Me.EighthLabel.Name = Global.Resources.StringDecoder.GetString(1261223510)
        Me.EighthLabel.Size = New System.Drawing.Size(67, 18)
        Me.EighthLabel.Text = Global.Resources.StringDecoder2.Decode(1261223113)
        Me.EighthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NinthLabel
        '
        Me.NinthLabel.Location = New System.Drawing.Point(177, 383)
        Me.NinthLabel.Name = Global.Resources.StringDecoder3.GetString(1261223513)
        Me.NinthLabel.Size = New System.Drawing.Size(25, 20)
        Me.NinthLabel.Text = Global.Resources.CharTable.Decrypt(1261223109)
        '
        'TenthLabel
        '
        Me.TenthLabel.BackColor = System.Drawing.Color.White
        Me.TenthLabel.Location = New System.Drawing.Point(122, 383)
        Me.TenthLabel.Name = Global.Resources.StringDecoder3.GetString(1261223512)
        Me.TenthLabel.Size = New System.Drawing.Size(53, 18)
        Me.TenthLabel.Text = Global.Resources.CharTable.Decrypt(1261223109)
        Me.TenthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EleventhLabel
        '
        Me.EleventhLabel.Location = New System.Drawing.Point(177, 403)
        Me.EleventhLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223497)
        Me.EleventhLabel.Size = New System.Drawing.Size(30, 20)
        Me.EleventhLabel.Text = Global.Resources.StringDecoder.GetString(1261223505)
        '
        'TwelfthLabel
        '
        Me.TwelfthLabel.BackColor = System.Drawing.Color.White
        Me.TwelfthLabel.Location = New System.Drawing.Point(146, 403)
        Me.TwelfthLabel.Name = Global.Resources.CharTable.Decrypt(1261223520)
        Me.TwelfthLabel.Size = New System.Drawing.Size(28, 18)
        Me.TwelfthLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695142)
        Me.TwelfthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ThirteenthLabel
        '
        Me.ThirteenthLabel.Location = New System.Drawing.Point(48, 4)
        Me.ThirteenthLabel.Name = Global.Resources.CharTable.Decrypt(1261223507)
        Me.ThirteenthLabel.Size = New System.Drawing.Size(49, 16)
        Me.ThirteenthLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695569)
        '
        'FourteenthLabel
        '
        Me.FourteenthLabel.Location = New System.Drawing.Point(89, 4)
        Me.FourteenthLabel.Name = Global.[Shared].StringDecoder.Decode(490695586)
        Me.FourteenthLabel.Size = New System.Drawing.Size(132, 16)
        Me.FourteenthLabel.Text = Global.Resources.CharTable.Decrypt(1261223023)
        '
        'FifteenthLabel
        '
        Me.FifteenthLabel.Location = New System.Drawing.Point(4, 4)
        Me.FifteenthLabel.Name = Global.Resources.CharTable.Decrypt(1261223523)
        Me.FifteenthLabel.Size = New System.Drawing.Size(25, 16)
        Me.FifteenthLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694714)
        '
        'SixteenthLabel
        '
        Me.SixteenthLabel.Location = New System.Drawing.Point(25, 4)
        Me.SixteenthLabel.Name = Global.[Shared].StringDecoder.Decode(490695613)
        Me.SixteenthLabel.Size = New System.Drawing.Size(25, 16)
        Me.SixteenthLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223496)
        '
        'SeventeenthLabel
        '
        Me.SeventeenthLabel.BackColor = System.Drawing.Color.White
        Me.SeventeenthLabel.Location = New System.Drawing.Point(102, 463)
        Me.SeventeenthLabel.Name = Global.[Shared].StringDecoder.Decode(490695612)
        Me.SeventeenthLabel.Size = New System.Drawing.Size(55, 18)
        Me.SeventeenthLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223109)
        Me.SeventeenthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EighteenthLabel
        '
        Me.EighteenthLabel.Location = New System.Drawing.Point(4, 443)
        Me.EighteenthLabel.Name = Global.Resources.StringDecoder3.GetString(1261223515)
        Me.EighteenthLabel.Size = New System.Drawing.Size(150, 21)
        Me.EighteenthLabel.Text = Global.[Shared].StringDecoder.Decode(490695615)
        '
        'NineteenthLabel
        '
        Me.NineteenthLabel.Location = New System.Drawing.Point(158, 443)
        Me.NineteenthLabel.Name = Global.[Shared].StringDecoder.Decode(490695614)
        Me.NineteenthLabel.Size = New System.Drawing.Size(45, 20)
        Me.NineteenthLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223499)
        '
        'TwentiethLabel
        '
        Me.TwentiethLabel.Location = New System.Drawing.Point(158, 463)
        Me.TwentiethLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223498)
        Me.TwentiethLabel.Size = New System.Drawing.Size(65, 20)
        Me.TwentiethLabel.Text = Global.Resources.StringDecoder.GetString(1261223504)
        '
        'TwentyFirstLabel
        '
        Me.TwentyFirstLabel.Location = New System.Drawing.Point(140, 202)
        Me.TwentyFirstLabel.Name = Global.Resources.StringDecoder.GetString(1261223507)
        Me.TwentyFirstLabel.Size = New System.Drawing.Size(36, 20)
        Me.TwentyFirstLabel.Text = Global.Resources.StringDecoder2.Decode(1261223113)
        Me.TwentyFirstLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TwentySecondLabel
        '
        Me.TwentySecondLabel.Location = New System.Drawing.Point(179, 202)
        Me.TwentySecondLabel.Name = Global.Resources.StringDecoder3.GetString(1261223166)
        Me.TwentySecondLabel.Size = New System.Drawing.Size(25, 20)
        Me.TwentySecondLabel.Text = Global.Resources.CharTable.Decrypt(1261223388)
        '
        'TwentyThirdLabel
        '
        Me.TwentyThirdLabel.Location = New System.Drawing.Point(4, 202)
        Me.TwentyThirdLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490695068)
        Me.TwentyThirdLabel.Size = New System.Drawing.Size(150, 20)
        Me.TwentyThirdLabel.Text = Global.Resources.StringDecoder2.Decode(1261223534)
        '
        'TwentyFourthLabel
        '
        Me.TwentyFourthLabel.Location = New System.Drawing.Point(178, 242)
        Me.TwentyFourthLabel.Name = Global.Resources.StringDecoder2.Decode(1261223529)
        Me.TwentyFourthLabel.Size = New System.Drawing.Size(44, 20)
        Me.TwentyFourthLabel.Text = Global.[Shared].StringDecoder.Decode(490695609)
        '
        'TwentyFifthLabel
        '
        Me.TwentyFifthLabel.Location = New System.Drawing.Point(119, 303)
        Me.TwentyFifthLabel.Name = Global.Resources.CharTable.Decrypt(1261223522)
        Me.TwentyFifthLabel.Size = New System.Drawing.Size(55, 20)
        Me.TwentyFifthLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695142)
        Me.TwentyFifthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TwentySixthLabel
        '
        Me.TwentySixthLabel.Location = New System.Drawing.Point(177, 303)
        Me.TwentySixthLabel.Name = Global.Resources.StringDecoder.GetString(1261223506)
        Me.TwentySixthLabel.Size = New System.Drawing.Size(25, 20)
        Me.TwentySixthLabel.Text = Global.Resources.StringDecoder2.Decode(1261223528)
        '
        'TwentySeventhLabel
        '
        Me.TwentySeventhLabel.Location = New System.Drawing.Point(4, 303)
        Me.TwentySeventhLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223088)
        Me.TwentySeventhLabel.Size = New System.Drawing.Size(132, 20)
        Me.TwentySeventhLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695590)
        '
        'FirstTextBox
        '
        Me.FirstTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FirstTextBox.Location = New System.Drawing.Point(130, 240)
        Me.FirstTextBox.MaxLength = 2
        Me.FirstTextBox.Multiline = True
        Me.FirstTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695558)
        Me.FirstTextBox.Size = New System.Drawing.Size(22, 21)
        Me.FirstTextBox.TabIndex = 11
        Me.FirstTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FirstTextBox.WordWrap = False
        '
        'SecondTextBox
        '
        Me.SecondTextBox.BackColor = System.Drawing.Color.White
        Me.SecondTextBox.Location = New System.Drawing.Point(121, 441)
        Me.SecondTextBox.MaxLength = 4
        Me.SecondTextBox.Multiline = True
        Me.SecondTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223509)
        Me.SecondTextBox.Size = New System.Drawing.Size(36, 21)
        Me.SecondTextBox.TabIndex = 13
        Me.SecondTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SecondTextBox.WordWrap = False
        '
        'FirstButton
        '
        Me.FirstButton.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 9.0!, System.Drawing.FontStyle.Regular)
        Me.FirstButton.Location = New System.Drawing.Point(4, 241)
        Me.FirstButton.Name = Global.Resources.StringDecoder3.GetString(1261223514)
        Me.FirstButton.Size = New System.Drawing.Size(114, 18)
        Me.FirstButton.TabIndex = 10
        Me.FirstButton.Text = Global.Resources.StringDecoder3.GetString(1261223525)
        '
        'TwentyEighthLabel
        '
        Me.TwentyEighthLabel.Location = New System.Drawing.Point(4, 263)
        Me.TwentyEighthLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490695057)
        Me.TwentyEighthLabel.Size = New System.Drawing.Size(131, 20)
        Me.TwentyEighthLabel.Text = Global.Resources.StringDecoder.GetString(1261223517)
        '
        'TwentyNinthLabel
        '
        Me.TwentyNinthLabel.BackColor = System.Drawing.Color.White
        Me.TwentyNinthLabel.Location = New System.Drawing.Point(140, 263)
        Me.TwentyNinthLabel.Name = Global.Resources.CharTable.Decrypt(1261223533)
        Me.TwentyNinthLabel.Size = New System.Drawing.Size(35, 18)
        Me.TwentyNinthLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695142)
        Me.TwentyNinthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ThirtiethLabel
        '
        Me.ThirtiethLabel.Location = New System.Drawing.Point(178, 263)
        Me.ThirtiethLabel.Name = Global.Resources.StringDecoder.GetString(1261223011)
        Me.ThirtiethLabel.Size = New System.Drawing.Size(40, 20)
        Me.ThirtiethLabel.Text = Global.Resources.StringDecoder2.Decode(1261223531)
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.NumberTextBox)
        Me.MainPanel.Controls.Add(Me.InspectorComboBox)
        Me.MainPanel.Controls.Add(Me.FooterLabel)
        Me.MainPanel.Controls.Add(Me.SizeLabel)
        Me.MainPanel.Controls.Add(Me.ErrorLabel)
        Me.MainPanel.Controls.Add(Me.CountLabel)
        Me.MainPanel.Controls.Add(Me.TotalLabel)
        Me.MainPanel.Controls.Add(Me.QuantityTextBox)
        Me.MainPanel.Controls.Add(Me.LengthTextBox)
        Me.MainPanel.Controls.Add(Me.WidthTextBox)
        Me.MainPanel.Controls.Add(Me.HeightTextBox)
        Me.MainPanel.Controls.Add(Me.RemarkTextBox)
        Me.MainPanel.Controls.Add(Me.OperatorLabel)
        Me.MainPanel.Controls.Add(Me.DateLabel)
        Me.MainPanel.Controls.Add(Me.FormLabel)
        Me.MainPanel.Controls.Add(Me.ResultLabel)
        Me.MainPanel.Controls.Add(Me.NoteLabel)
        Me.MainPanel.Controls.Add(Me.TitleLabel)
        Me.MainPanel.Controls.Add(Me.ThirtiethLabel)
        Me.MainPanel.Controls.Add(Me.TwentyNinthLabel)
        Me.MainPanel.Controls.Add(Me.FirstButton)
        Me.MainPanel.Controls.Add(Me.SecondTextBox)
        Me.MainPanel.Controls.Add(Me.FirstTextBox)
        Me.MainPanel.Controls.Add(Me.TwentySixthLabel)
        Me.MainPanel.Controls.Add(Me.TwentyFifthLabel)
        Me.MainPanel.Controls.Add(Me.TwentyFourthLabel)
        Me.MainPanel.Controls.Add(Me.TwentySecondLabel)
        Me.MainPanel.Controls.Add(Me.TwentyFirstLabel)
        Me.MainPanel.Controls.Add(Me.TwentiethLabel)
        Me.MainPanel.Controls.Add(Me.NineteenthLabel)
        Me.MainPanel.Controls.Add(Me.SeventeenthLabel)
        Me.MainPanel.Controls.Add(Me.FourteenthLabel)
        Me.MainPanel.Controls.Add(Me.TwelfthLabel)
        Me.MainPanel.Controls.Add(Me.EleventhLabel)
        Me.MainPanel.Controls.Add(Me.TenthLabel)
        Me.MainPanel.Controls.Add(Me.NinthLabel)
        Me.MainPanel.Controls.Add(Me.EighthLabel)
        Me.MainPanel.Controls.Add(Me.SeventhLabel)
        Me.MainPanel.Controls.Add(Me.FourthComboBox)
        Me.MainPanel.Controls.Add(Me.ThirdComboBox)
        Me.MainPanel.Controls.Add(Me.FourthLabel)
        Me.MainPanel.Controls.Add(Me.SecondComboBox)
        Me.MainPanel.Controls.Add(Me.ThirdLabel)
        Me.MainPanel.Controls.Add(Me.FirstComboBox)
        Me.MainPanel.Controls.Add(Me.SecondLabel)
        Me.MainPanel.Controls.Add(Me.FirstLabel)
        Me.MainPanel.Controls.Add(Me.WeightLabel)
        Me.MainPanel.Controls.Add(Me.TemperatureLabel)
        Me.MainPanel.Controls.Add(Me.HumidityLabel)
        Me.MainPanel.Controls.Add(Me.ShiftLabel)
        Me.MainPanel.Controls.Add(Me.ThirteenthLabel)
        Me.MainPanel.Controls.Add(Me.SixteenthLabel)
        Me.MainPanel.Controls.Add(Me.FifteenthLabel)
        Me.MainPanel.Controls.Add(Me.TwentyThirdLabel)
        Me.MainPanel.Controls.Add(Me.TwentyEighthLabel)
        Me.MainPanel.Controls.Add(Me.EighteenthLabel)
        Me.MainPanel.Controls.Add(Me.UnitLabel)
        Me.MainPanel.Controls.Add(Me.SixthLabel)
        Me.MainPanel.Controls.Add(Me.PlanLabel)
        Me.MainPanel.Controls.Add(Me.SubtitleLabel)
        Me.MainPanel.Controls.Add(Me.TwentySeventhLabel)
        Me.MainPanel.Controls.Add(Me.CodeLabel)
        Me.MainPanel.Controls.Add(Me.BatchLabel)
        Me.MainPanel.Controls.Add(Me.SampleTextBox)
        Me.MainPanel.Controls.Add(Me.StatusLabel)
        Me.MainPanel.Controls.Add(Me.DescriptionTextBox)
        Me.MainPanel.Controls.Add(Me.ProgressLabel)
        Me.MainPanel.Controls.Add(Me.BatchTextBox)
        Me.MainPanel.Controls.Add(Me.ModeLabel)
        Me.MainPanel.Controls.Add(Me.ReferenceTextBox)
        Me.MainPanel.Controls.Add(Me.TypeLabel)
        Me.MainPanel.Controls.Add(Me.FifthLabel)
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = Global.Resources.StringDecoder2.Decode(1261223017)
        Me.MainPanel.Size = New System.Drawing.Size(224, 487)
        '
        'NumberTextBox
        '
        Me.NumberTextBox.Location = New System.Drawing.Point(109, 20)
        Me.NumberTextBox.MaxLength = 100
        Me.NumberTextBox.Name = Global.Resources.CharTable.Decrypt(1261223532)
        Me.NumberTextBox.Size = New System.Drawing.Size(112, 21)
        Me.NumberTextBox.TabIndex = 1001
        Me.NumberTextBox.Visible = False
        '
        'InspectorComboBox
        '
        Me.InspectorComboBox.Location = New System.Drawing.Point(109, 21)
        Me.InspectorComboBox.Name = Global.Resources.StringDecoder2.Decode(1261223530)
        Me.InspectorComboBox.Size = New System.Drawing.Size(112, 22)
        Me.InspectorComboBox.TabIndex = 1
        '
        'FooterLabel
        '
        Me.FooterLabel.Location = New System.Drawing.Point(4, 24)
        Me.FooterLabel.Name = Global.Resources.CharTable.Decrypt(1261223060)
        Me.FooterLabel.Size = New System.Drawing.Size(108, 20)
        Me.FooterLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695585)
        '
        'SizeLabel
        '
        Me.SizeLabel.Location = New System.Drawing.Point(159, 323)
        Me.SizeLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490695584)
        Me.SizeLabel.Size = New System.Drawing.Size(59, 20)
        Me.SizeLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490695553)
        Me.SizeLabel.Visible = False
        '
        'ErrorLabel
        '
        Me.ErrorLabel.Location = New System.Drawing.Point(209, 140)
        Me.ErrorLabel.Name = Global.Resources.StringDecoder2.Decode(1261223147)
        Me.ErrorLabel.Size = New System.Drawing.Size(14, 21)
        Me.ErrorLabel.Text = Global.[Shared].StringDecoder.Decode(490694671)
        '
        'CountLabel
        '
        Me.CountLabel.Location = New System.Drawing.Point(177, 323)
        Me.CountLabel.Name = Global.[Shared].StringDecoder.Decode(490694989)
        Me.CountLabel.Size = New System.Drawing.Size(45, 20)
        Me.CountLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223508)
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(177, 343)
        Me.TotalLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223233)
        Me.TotalLabel.Size = New System.Drawing.Size(45, 20)
        Me.TotalLabel.Text = Global.Resources.StringDecoder.GetString(1261223516)
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(72, 118)
        Me.QuantityTextBox.MaxLength = 100
        Me.QuantityTextBox.Name = Global.Resources.StringDecoder.GetString(1261223519)
        Me.QuantityTextBox.Size = New System.Drawing.Size(149, 21)
        Me.QuantityTextBox.TabIndex = 1005
        Me.QuantityTextBox.Visible = False
        '
        'LengthTextBox
        '
        Me.LengthTextBox.Location = New System.Drawing.Point(72, 100)
        Me.LengthTextBox.MaxLength = 100
        Me.LengthTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223541)
        Me.LengthTextBox.Size = New System.Drawing.Size(149, 21)
        Me.LengthTextBox.TabIndex = 1004
        Me.LengthTextBox.Visible = False
        '
        'WidthTextBox
        '
        Me.WidthTextBox.Location = New System.Drawing.Point(72, 80)
        Me.WidthTextBox.MaxLength = 100
        Me.WidthTextBox.Name = Global.[Shared].StringDecoder.Decode(490695608)
        Me.WidthTextBox.Size = New System.Drawing.Size(149, 21)
        Me.WidthTextBox.TabIndex = 1003
        Me.WidthTextBox.Visible = False
        '
        'HeightTextBox
        '
        Me.HeightTextBox.Location = New System.Drawing.Point(72, 60)
        Me.HeightTextBox.MaxLength = 100
        Me.HeightTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223511)
        Me.HeightTextBox.Size = New System.Drawing.Size(149, 21)
        Me.HeightTextBox.TabIndex = 1002
        Me.HeightTextBox.Visible = False
        '
        'RemarkTextBox
        '
        Me.RemarkTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RemarkTextBox.Location = New System.Drawing.Point(156, 240)
        Me.RemarkTextBox.MaxLength = 2
        Me.RemarkTextBox.Multiline = True
        Me.RemarkTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223540)
        Me.RemarkTextBox.Size = New System.Drawing.Size(22, 21)
        Me.RemarkTextBox.TabIndex = 12
        Me.RemarkTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RemarkTextBox.WordWrap = False
        '
        'OperatorLabel
        '
        Me.OperatorLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 9.0!, System.Drawing.FontStyle.Bold)
        Me.OperatorLabel.Location = New System.Drawing.Point(4, 285)
        Me.OperatorLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490694945)
        Me.OperatorLabel.Size = New System.Drawing.Size(210, 20)
        Me.OperatorLabel.Text = Global.Resources.StringDecoder.GetString(1261223518)
        '
        'DateLabel
        '
        Me.DateLabel.BackColor = System.Drawing.Color.White
        Me.DateLabel.Location = New System.Drawing.Point(139, 343)
        Me.DateLabel.Name = Global.Resources.CharTable.Decrypt(1261223535)
        Me.DateLabel.Size = New System.Drawing.Size(35, 18)
        Me.DateLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695142)
        Me.DateLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FormLabel
        '
        Me.FormLabel.Location = New System.Drawing.Point(179, 182)
        Me.FormLabel.Name = Global.Resources.StringDecoder.GetString(1261223296)
        Me.FormLabel.Size = New System.Drawing.Size(44, 20)
        Me.FormLabel.Text = Global.Resources.StringDecoder2.Decode(1261223543)
        '
        'ResultLabel
        '
        Me.ResultLabel.BackColor = System.Drawing.Color.White
        Me.ResultLabel.Location = New System.Drawing.Point(140, 182)
        Me.ResultLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490695587)
        Me.ResultLabel.Size = New System.Drawing.Size(35, 18)
        Me.ResultLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694915)
        Me.ResultLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(4, 182)
        Me.NoteLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223065)
        Me.NoteLabel.Size = New System.Drawing.Size(131, 20)
        Me.NoteLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695586)
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(146, 323)
        Me.TitleLabel.Name = Global.[Shared].StringDecoder.Decode(490695611)
        Me.TitleLabel.Size = New System.Drawing.Size(28, 18)
        Me.TitleLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223109)
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WeightLabel
        '
        Me.WeightLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 9.0!, System.Drawing.FontStyle.Bold)
        Me.WeightLabel.Location = New System.Drawing.Point(4, 44)
        Me.WeightLabel.Name = Global.Resources.StringDecoder.GetString(1261223513)
        Me.WeightLabel.Size = New System.Drawing.Size(108, 20)
        Me.WeightLabel.Text = Global.Resources.StringDecoder2.Decode(1261223542)
        '
        'TemperatureLabel
        '
        Me.TemperatureLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 9.0!, System.Drawing.FontStyle.Bold)
        Me.TemperatureLabel.Location = New System.Drawing.Point(4, 224)
        Me.TemperatureLabel.Name = Global.Resources.StringDecoder2.Decode(1261223537)
        Me.TemperatureLabel.Size = New System.Drawing.Size(214, 20)
        Me.TemperatureLabel.Text = Global.Resources.StringDecoder3.GetString(1261223524)
        '
        'HumidityLabel
        '
        Me.HumidityLabel.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 9.0!, System.Drawing.FontStyle.Bold)
        Me.HumidityLabel.Location = New System.Drawing.Point(4, 164)
        Me.HumidityLabel.Name = Global.Resources.StringDecoder3.GetString(1261223054)
        Me.HumidityLabel.Size = New System.Drawing.Size(210, 20)
        Me.HumidityLabel.Text = Global.[Shared].StringDecoder.Decode(490695610)
        '
        'ShiftLabel
        '
        Me.ShiftLabel.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 9.0!, System.Drawing.FontStyle.Bold)
        Me.ShiftLabel.Location = New System.Drawing.Point(4, 425)
        Me.ShiftLabel.Name = Global.[Shared].StringDecoder.Decode(490695605)
        Me.ShiftLabel.Size = New System.Drawing.Size(210, 20)
        Me.ShiftLabel.Text = Global.Resources.CharTable.Decrypt(1261223534)
        '
        'UnitLabel
        '
        Me.UnitLabel.Location = New System.Drawing.Point(151, 242)
        Me.UnitLabel.Name = Global.Resources.CharTable.Decrypt(1261223155)
        Me.UnitLabel.Size = New System.Drawing.Size(10, 20)
        Me.UnitLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694824)
        '
        'PlanLabel
        '
        Me.PlanLabel.Location = New System.Drawing.Point(4, 343)
        Me.PlanLabel.Name = Global.Resources.StringDecoder3.GetString(1261223527)
        Me.PlanLabel.Size = New System.Drawing.Size(148, 20)
        Me.PlanLabel.Text = Global.[Shared].StringDecoder.Decode(490695604)
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.Location = New System.Drawing.Point(4, 323)
        Me.SubtitleLabel.Name = Global.Resources.StringDecoder.GetString(1261223180)
        Me.SubtitleLabel.Size = New System.Drawing.Size(145, 20)
        Me.SubtitleLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490695552)
        '
        'CodeLabel
        '
        Me.CodeLabel.Location = New System.Drawing.Point(4, 383)
        Me.CodeLabel.Name = Global.Resources.CharTable.Decrypt(1261223529)
        Me.CodeLabel.Size = New System.Drawing.Size(151, 20)
        Me.CodeLabel.Text = Global.[Shared].StringDecryptor.DecodeString(1261223510)
        '
        'BatchLabel
        '
        Me.BatchLabel.Location = New System.Drawing.Point(4, 403)
        Me.BatchLabel.Name = Global.Resources.StringDecoder2.Decode(1261222974)
        Me.BatchLabel.Size = New System.Drawing.Size(148, 20)
        Me.BatchLabel.Text = Global.Resources.StringDecoder3.GetString(1261223526)
        '
        'SampleTextBox
        '
        Me.SampleTextBox.Location = New System.Drawing.Point(107, 137)
        Me.SampleTextBox.MaxLength = 2
        Me.SampleTextBox.Multiline = True
        Me.SampleTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223505)
        Me.SampleTextBox.Size = New System.Drawing.Size(22, 21)
        Me.SampleTextBox.TabIndex = 7
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(102, 139)
        Me.StatusLabel.Name = Global.Resources.CharTable.Decrypt(1261223528)
        Me.StatusLabel.Size = New System.Drawing.Size(10, 20)
        Me.StatusLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694824)
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(72, 137)
        Me.DescriptionTextBox.MaxLength = 2
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223536)
        Me.DescriptionTextBox.Size = New System.Drawing.Size(30, 21)
        Me.DescriptionTextBox.TabIndex = 6
        Me.DescriptionTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ProgressLabel
        '
        Me.ProgressLabel.Location = New System.Drawing.Point(4, 140)
        Me.ProgressLabel.Name = Global.Resources.CharTable.Decrypt(1261222963)
        Me.ProgressLabel.Size = New System.Drawing.Size(76, 21)
        Me.ProgressLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695613)
        '
        'BatchTextBox
        '
        Me.BatchTextBox.Location = New System.Drawing.Point(152, 137)
        Me.BatchTextBox.MaxLength = 2
        Me.BatchTextBox.Multiline = True
        Me.BatchTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694838)
        Me.BatchTextBox.Size = New System.Drawing.Size(30, 21)
        Me.BatchTextBox.TabIndex = 8
        Me.BatchTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ModeLabel
        '
        Me.ModeLabel.Location = New System.Drawing.Point(129, 140)
        Me.ModeLabel.Name = Global.Resources.StringDecoder.GetString(1261223241)
        Me.ModeLabel.Size = New System.Drawing.Size(31, 21)
        Me.ModeLabel.Text = Global.Resources.StringDecoder2.Decode(1261223539)
        '
        'ReferenceTextBox
        '
        Me.ReferenceTextBox.Location = New System.Drawing.Point(187, 137)
        Me.ReferenceTextBox.MaxLength = 2
        Me.ReferenceTextBox.Multiline = True
        Me.ReferenceTextBox.Name = Global.[Shared].StringDecoder.Decode(490695607)
        Me.ReferenceTextBox.Size = New System.Drawing.Size(22, 21)
        Me.ReferenceTextBox.TabIndex = 9
        '
        'TypeLabel
        '
        Me.TypeLabel.Location = New System.Drawing.Point(182, 139)
        Me.TypeLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490695123)
        Me.TypeLabel.Size = New System.Drawing.Size(10, 20)
        Me.TypeLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694846)
        '
        'BatchDefinitionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.MainPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = Global.[Shared].StringDecoder.Decode(490695606)
        Me.Text = Global.Resources.StringDecoder.GetString(1261223512)
        Me.MainPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
