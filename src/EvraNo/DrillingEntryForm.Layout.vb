' Declares the controls of a 240x268 Windows CE entry form and builds them in InitializeComponent.
' The form holds a two-level main menu, one panel that carries every visible control, and an
' InputPanel created in the shared component container. Rows are stacked at y 3, 21, 40, 59, 79,
' 102, 124 and 145, with the list and footer buttons below them. At y 145 the casing, bentonite,
' filter gravel and filter box pairs all sit at x 96 and x 144. The form and panel suspend layout
' while they are filled, and the panel resumes before the form.
Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first of the two top-level menu items, and the only one with no sub-items.
    ''' </summary>
    Friend WithEvents ActionMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Parent of the nested menus: EditMenuItem holds Copy and Paste, and HelpMenuItem holds
    ''' ContextMenuItem.
    ''' </summary>
    Friend WithEvents OptionMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PasteMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Sits three menu levels deep, under OptionMenuItem and then HelpMenuItem.
    ''' </summary>
    Friend WithEvents ContextMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Placed at the origin and sized 240x268, exactly the form's client size, so it covers the
    ''' whole form. Every other visible control is added to this panel, not to the form.
    ''' </summary>
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' The lower list, 231x72 at y 169, sits between the entry rows and the footer buttons at y
    ''' 246.
    ''' </summary>
    Friend WithEvents ItemsListBox As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Takes one character only. It shares the row at y 145 with the four-character boxes that use
    ''' tab stops 22 to 34.
    ''' </summary>
    Friend WithEvents GroundwaterLevelDecimalTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Holds five characters and is 44 wide at x 103, so it is wider than the four-character boxes
    ''' on the same row. Its tab stop, 33, comes just before its decimal box.
    ''' </summary>
    Friend WithEvents GroundwaterLevelTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' With EditDetailItemButton it forms the footer row at y 246. Their tab indices, 36 and 37, are the
    ''' highest among the visible controls.
    ''' </summary>
    Friend WithEvents RemoveDetailItemButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Sits at x 4 with width 111. RemoveDetailItemButton starts at x 125, which leaves a 10-pixel
    ''' gap between the two buttons.
    ''' </summary>
    Friend WithEvents EditDetailItemButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Starts the row at y 124 with tab stop 20. ApplyButton follows it at tab stop 21.
    ''' </summary>
    Friend WithEvents CategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Sits at the same point, (153, 145), as GroundwaterLevelDecimalTextBox.
    ''' </summary>
    Friend WithEvents TopOfPipeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Takes the x 96 spot used by the other top boxes. This pushes TopOfPipeTextBox right to x
    ''' 110.
    ''' </summary>
    Friend WithEvents TopOfPipePlusMinusButton As System.Windows.Forms.Button
    Friend WithEvents TopOfPipeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilterBottomTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The filter pair takes tab stops 31 and 32, between the top-of-pipe stops and the groundwater
    ''' stops.
    ''' </summary>
    Friend WithEvents FilterTopTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents FilterGravelBottomTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilterGravelTopTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BentoniteBottomTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BentoniteTopTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressLabel As System.Windows.Forms.Label
    Friend WithEvents CasingBottomTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CommentLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Tab stop 22 makes it the first stop of the y 145 row.
    ''' </summary>
    Friend WithEvents CasingTopTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DetailItemLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Tab stop 19 places it after EcTextBox (17) and EcDecimalTextBox (18).
    ''' </summary>
    Friend WithEvents EcUnitButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Takes up to six characters, more than any other whole-number box on the form.
    ''' </summary>
    Friend WithEvents EcTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EcDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilterLabel As System.Windows.Forms.Label
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents AddressLabel2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds five characters and, with tab stop 16, opens the row at y 102.
    ''' </summary>
    Friend WithEvents WorkingWaterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Hidden at start with room for 100 characters. It sits where StatusComboBox sits, and tab
    ''' index 1002 puts it after every visible control.
    ''' </summary>
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Hidden like NameTextBox, and placed at the same point as CategoryComboBox2.
    ''' </summary>
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Tab index 1, so it is the first focus stop; StatusComboBox follows at 2.
    ''' </summary>
    Friend WithEvents CategoryComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Sits one pixel above NameTextBox, at (106, 40).
    ''' </summary>
    Friend WithEvents StatusComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Takes up to six characters in an 8-point font, with tab stop 12.
    ''' </summary>
    Friend WithEvents LatitudeDecimalTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The leftmost control of the y 79 row and its first tab stop, 9.
    ''' </summary>
    Friend WithEvents GpsButton As System.Windows.Forms.Button
    Friend WithEvents LatitudeNsButton As System.Windows.Forms.Button
    Friend WithEvents LongitudeEwButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Limited to three characters, one more than LatitudeTextBox.
    ''' </summary>
    Friend WithEvents LongitudeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LongitudeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Limited to two characters. It starts the row at y 79, whose boxes and buttons take tab stops
    ''' 9 to 15.
    ''' </summary>
    Friend WithEvents LatitudeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ZipLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Tab stop 3 begins the y 59 row. GroundLevelTextBox follows at 4 and
    ''' GroundLevelDecimalTextBox at 5.
    ''' </summary>
    Friend WithEvents GroundLevelPlusMinusButton As System.Windows.Forms.Button
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Right-aligned and limited to four characters, like most numeric boxes on this form.
    ''' </summary>
    Friend WithEvents GroundLevelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AgeLabel As System.Windows.Forms.Label
    Friend WithEvents WebsiteLabel As System.Windows.Forms.Label
    Friend WithEvents FaxLabel As System.Windows.Forms.Label
    Friend WithEvents RegionLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The top row at y 3 holds only labels: this one, RegionLabel, FaxLabel and WebsiteLabel.
    ''' </summary>
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Fills the 10-pixel slot at x 129, between LatitudeDecimalTextBox and LongitudeEwButton.
    ''' </summary>
    Friend WithEvents CityLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' A one-character box and, unlike the other short entry boxes, not multiline.
    ''' </summary>
    Friend WithEvents GroundLevelDecimalTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Fills the gap between GroundLevelTextBox, which ends at x 157, and the decimal box at x 163.
    ''' </summary>
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The on-screen keyboard panel. The form sets KeyPreview, so key presses reach the form before
    ''' the focused control.
    ''' </summary>
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me._mainMenu = New System.Windows.Forms.MainMenu()
        Me.ActionMenuItem = New System.Windows.Forms.MenuItem()
        Me.OptionMenuItem = New System.Windows.Forms.MenuItem()
        Me.EditMenuItem = New System.Windows.Forms.MenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.MenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.MenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem()
        Me.ContextMenuItem = New System.Windows.Forms.MenuItem()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.ItemsListBox = New System.Windows.Forms.ListBox()
        Me.GroundwaterLevelDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.GroundwaterLevelTextBox = New System.Windows.Forms.TextBox()
        Me.RemoveDetailItemButton = New System.Windows.Forms.Button()
        Me.EditDetailItemButton = New System.Windows.Forms.Button()
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.TopOfPipeDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.TopOfPipePlusMinusButton = New System.Windows.Forms.Button()
        Me.TopOfPipeTextBox = New System.Windows.Forms.TextBox()
        Me.FilterBottomTextBox = New System.Windows.Forms.TextBox()
        Me.FilterTopTextBox = New System.Windows.Forms.TextBox()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.FilterGravelBottomTextBox = New System.Windows.Forms.TextBox()
        Me.FilterGravelTopTextBox = New System.Windows.Forms.TextBox()
        Me.BentoniteBottomTextBox = New System.Windows.Forms.TextBox()
        Me.BentoniteTopTextBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.CasingBottomTextBox = New System.Windows.Forms.TextBox()
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.CasingTopTextBox = New System.Windows.Forms.TextBox()
        Me.DetailItemLabel = New System.Windows.Forms.Label()
        Me.EcUnitButton = New System.Windows.Forms.Button()
        Me.EcTextBox = New System.Windows.Forms.TextBox()
        Me.EcDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.FilterLabel = New System.Windows.Forms.Label()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.AddressLabel2 = New System.Windows.Forms.Label()
        Me.WorkingWaterTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.CategoryComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.StatusComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.LatitudeDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.GpsButton = New System.Windows.Forms.Button()
        Me.LatitudeNsButton = New System.Windows.Forms.Button()
        Me.LongitudeEwButton = New System.Windows.Forms.Button()
        Me.LongitudeTextBox = New System.Windows.Forms.TextBox()
        Me.LongitudeDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.LatitudeTextBox = New System.Windows.Forms.TextBox()
        Me.ZipLabel = New System.Windows.Forms.Label()
        Me.GroundLevelPlusMinusButton = New System.Windows.Forms.Button()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.GroundLevelTextBox = New System.Windows.Forms.TextBox()
        Me.AgeLabel = New System.Windows.Forms.Label()
        Me.WebsiteLabel = New System.Windows.Forms.Label()
        Me.FaxLabel = New System.Windows.Forms.Label()
        Me.RegionLabel = New System.Windows.Forms.Label()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.GroundLevelDecimalTextBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me._components)
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainMenu
        '
        Me._mainMenu.MenuItems.Add(Me.ActionMenuItem)
        Me._mainMenu.MenuItems.Add(Me.OptionMenuItem)
        '
        'ActionMenuItem
        '
        Me.ActionMenuItem.Text = Global.Resources.StringDecoder.GetString(1261223259)
        '
        'OptionMenuItem
        '
        Me.OptionMenuItem.MenuItems.Add(Me.EditMenuItem)
        Me.OptionMenuItem.MenuItems.Add(Me.HelpMenuItem)
        Me.OptionMenuItem.Text = Global.Resources.StringDecoder3.GetString(1261222978)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.MenuItems.Add(Me.CopyMenuItem)
        Me.EditMenuItem.MenuItems.Add(Me.PasteMenuItem)
        Me.EditMenuItem.Text = Global.[Shared].StringDecryptor.DecodeString(1261223253)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Text = Global.Resources.StringDecoder3.GetString(1261223251)
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Text = Global.Resources.StringDecoder.GetString(1261223258)
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.MenuItems.Add(Me.ContextMenuItem)
        Me.HelpMenuItem.Text = Global.Resources.StringDecoder.GetString(1261222958)
        '
        'ContextMenuItem
        '
        Me.ContextMenuItem.Text = Global.Resources.CharTable.Decrypt(1261223013)
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.ItemsListBox)
        Me.ContentPanel.Controls.Add(Me.GroundwaterLevelDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.GroundwaterLevelTextBox)
        Me.ContentPanel.Controls.Add(Me.RemoveDetailItemButton)
        Me.ContentPanel.Controls.Add(Me.EditDetailItemButton)
        Me.ContentPanel.Controls.Add(Me.CategoryComboBox)
        Me.ContentPanel.Controls.Add(Me.ApplyButton)
        Me.ContentPanel.Controls.Add(Me.NotesLabel)
        Me.ContentPanel.Controls.Add(Me.TopOfPipeDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.TaxLabel)
        Me.ContentPanel.Controls.Add(Me.TopOfPipePlusMinusButton)
        Me.ContentPanel.Controls.Add(Me.TopOfPipeTextBox)
        Me.ContentPanel.Controls.Add(Me.FilterBottomTextBox)
        Me.ContentPanel.Controls.Add(Me.FilterTopTextBox)
        Me.ContentPanel.Controls.Add(Me.TotalLabel)
        Me.ContentPanel.Controls.Add(Me.FilterGravelBottomTextBox)
        Me.ContentPanel.Controls.Add(Me.FilterGravelTopTextBox)
        Me.ContentPanel.Controls.Add(Me.BentoniteBottomTextBox)
        Me.ContentPanel.Controls.Add(Me.BentoniteTopTextBox)
        Me.ContentPanel.Controls.Add(Me.AddressLabel)
        Me.ContentPanel.Controls.Add(Me.CasingBottomTextBox)
        Me.ContentPanel.Controls.Add(Me.CommentLabel)
        Me.ContentPanel.Controls.Add(Me.CasingTopTextBox)
        Me.ContentPanel.Controls.Add(Me.DetailItemLabel)
        Me.ContentPanel.Controls.Add(Me.EcUnitButton)
        Me.ContentPanel.Controls.Add(Me.EcTextBox)
        Me.ContentPanel.Controls.Add(Me.EcDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.FilterLabel)
        Me.ContentPanel.Controls.Add(Me.SearchLabel)
        Me.ContentPanel.Controls.Add(Me.AddressLabel2)
        Me.ContentPanel.Controls.Add(Me.WorkingWaterTextBox)
        Me.ContentPanel.Controls.Add(Me.NameLabel)
        Me.ContentPanel.Controls.Add(Me.NameTextBox)
        Me.ContentPanel.Controls.Add(Me.EmailTextBox)
        Me.ContentPanel.Controls.Add(Me.CategoryComboBox2)
        Me.ContentPanel.Controls.Add(Me.TitleLabel)
        Me.ContentPanel.Controls.Add(Me.StatusComboBox)
        Me.ContentPanel.Controls.Add(Me.DescriptionLabel)
        Me.ContentPanel.Controls.Add(Me.LatitudeDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.GpsButton)
        Me.ContentPanel.Controls.Add(Me.LatitudeNsButton)
        Me.ContentPanel.Controls.Add(Me.LongitudeEwButton)
        Me.ContentPanel.Controls.Add(Me.LongitudeTextBox)
        Me.ContentPanel.Controls.Add(Me.LongitudeDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.PhoneLabel)
        Me.ContentPanel.Controls.Add(Me.LatitudeTextBox)
        Me.ContentPanel.Controls.Add(Me.ZipLabel)
        Me.ContentPanel.Controls.Add(Me.GroundLevelPlusMinusButton)
        Me.ContentPanel.Controls.Add(Me.EmailLabel)
        Me.ContentPanel.Controls.Add(Me.GroundLevelTextBox)
        Me.ContentPanel.Controls.Add(Me.AgeLabel)
        Me.ContentPanel.Controls.Add(Me.WebsiteLabel)
        Me.ContentPanel.Controls.Add(Me.FaxLabel)
        Me.ContentPanel.Controls.Add(Me.RegionLabel)
        Me.ContentPanel.Controls.Add(Me.CountryLabel)
        Me.ContentPanel.Controls.Add(Me.StateLabel)
        Me.ContentPanel.Controls.Add(Me.CityLabel)
        Me.ContentPanel.Controls.Add(Me.GroundLevelDecimalTextBox)
        Me.ContentPanel.Controls.Add(Me.StatusLabel)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223108)
        Me.ContentPanel.Size = New System.Drawing.Size(240, 268)
        '
        'ItemsListBox
        '
        Me.ItemsListBox.Location = New System.Drawing.Point(4, 169)
        Me.ItemsListBox.Name = Global.Resources.CharTable.Decrypt(1261223239)
        Me.ItemsListBox.Size = New System.Drawing.Size(231, 72)
        Me.ItemsListBox.TabIndex = 35
        '
        'GroundwaterLevelDecimalTextBox
        '
        Me.GroundwaterLevelDecimalTextBox.Location = New System.Drawing.Point(153, 145)
        Me.GroundwaterLevelDecimalTextBox.MaxLength = 1
        Me.GroundwaterLevelDecimalTextBox.Multiline = True
        Me.GroundwaterLevelDecimalTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695025)
        Me.GroundwaterLevelDecimalTextBox.Size = New System.Drawing.Size(17, 21)
        Me.GroundwaterLevelDecimalTextBox.TabIndex = 34
        '
        'GroundwaterLevelTextBox
        '
        Me.GroundwaterLevelTextBox.Location = New System.Drawing.Point(103, 145)
        Me.GroundwaterLevelTextBox.MaxLength = 5
        Me.GroundwaterLevelTextBox.Multiline = True
        Me.GroundwaterLevelTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694793)
        Me.GroundwaterLevelTextBox.Size = New System.Drawing.Size(44, 21)
        Me.GroundwaterLevelTextBox.TabIndex = 33
        Me.GroundwaterLevelTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RemoveDetailItemButton
        '
        Me.RemoveDetailItemButton.Location = New System.Drawing.Point(125, 246)
        Me.RemoveDetailItemButton.Name = Global.[Shared].StringDecoder.Decode(490694826)
        Me.RemoveDetailItemButton.Size = New System.Drawing.Size(110, 19)
        Me.RemoveDetailItemButton.TabIndex = 37
        Me.RemoveDetailItemButton.Text = Global.[Shared].StringDecoder.Decode(490694821)
        '
        'EditDetailItemButton
        '
        Me.EditDetailItemButton.Location = New System.Drawing.Point(4, 246)
        Me.EditDetailItemButton.Name = Global.Resources.StringDecoder.GetString(1261223269)
        Me.EditDetailItemButton.Size = New System.Drawing.Size(111, 19)
        Me.EditDetailItemButton.TabIndex = 36
        Me.EditDetailItemButton.Text = Global.Resources.StringDecoder.GetString(1261223268)
        '
        'CategoryComboBox
        '
        Me.CategoryComboBox.Location = New System.Drawing.Point(72, 124)
        Me.CategoryComboBox.Name = Global.Resources.StringDecoder2.Decode(1261223243)
        Me.CategoryComboBox.Size = New System.Drawing.Size(121, 22)
        Me.CategoryComboBox.TabIndex = 20
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(192, 124)
        Me.ApplyButton.Name = Global.[Shared].StringDecryptor.DecodeString(1261223252)
        Me.ApplyButton.Size = New System.Drawing.Size(43, 20)
        Me.ApplyButton.TabIndex = 21
        Me.ApplyButton.Text = Global.[Shared].StringDecryptor.DecodeString(1261223255)
        '
        'NotesLabel
        '
        Me.NotesLabel.Location = New System.Drawing.Point(4, 125)
        Me.NotesLabel.Name = Global.Resources.StringDecoder3.GetString(1261222929)
        Me.NotesLabel.Size = New System.Drawing.Size(88, 21)
        Me.NotesLabel.Text = Global.Resources.CharTable.Decrypt(1261223238)
        '
        'TopOfPipeDecimalTextBox
        '
        Me.TopOfPipeDecimalTextBox.Location = New System.Drawing.Point(153, 145)
        Me.TopOfPipeDecimalTextBox.MaxLength = 1
        Me.TopOfPipeDecimalTextBox.Multiline = True
        Me.TopOfPipeDecimalTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694792)
        Me.TopOfPipeDecimalTextBox.Size = New System.Drawing.Size(17, 21)
        Me.TopOfPipeDecimalTextBox.TabIndex = 30
        '
        'TaxLabel
        '
        Me.TaxLabel.Location = New System.Drawing.Point(148, 147)
        Me.TaxLabel.Name = Global.Resources.StringDecoder2.Decode(1261223242)
        Me.TaxLabel.Size = New System.Drawing.Size(10, 20)
        Me.TaxLabel.Text = Global.[Shared].StringDecoder.Decode(490694820)
        '
        'TopOfPipePlusMinusButton
        '
        Me.TopOfPipePlusMinusButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 9.0!, System.Drawing.FontStyle.Regular)
        Me.TopOfPipePlusMinusButton.Location = New System.Drawing.Point(96, 145)
        Me.TopOfPipePlusMinusButton.Name = Global.[Shared].StringDecoder2.DecodeString(490695024)
        Me.TopOfPipePlusMinusButton.Size = New System.Drawing.Size(16, 21)
        Me.TopOfPipePlusMinusButton.TabIndex = 28
        Me.TopOfPipePlusMinusButton.Text = Global.[Shared].StringDecoder2.DecodeString(490695027)
        '
        'TopOfPipeTextBox
        '
        Me.TopOfPipeTextBox.Location = New System.Drawing.Point(110, 145)
        Me.TopOfPipeTextBox.MaxLength = 4
        Me.TopOfPipeTextBox.Multiline = True
        Me.TopOfPipeTextBox.Name = Global.[Shared].StringDecoder.Decode(490694823)
        Me.TopOfPipeTextBox.Size = New System.Drawing.Size(37, 21)
        Me.TopOfPipeTextBox.TabIndex = 29
        Me.TopOfPipeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FilterBottomTextBox
        '
        Me.FilterBottomTextBox.Location = New System.Drawing.Point(144, 145)
        Me.FilterBottomTextBox.MaxLength = 4
        Me.FilterBottomTextBox.Multiline = True
        Me.FilterBottomTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223253)
        Me.FilterBottomTextBox.Size = New System.Drawing.Size(37, 21)
        Me.FilterBottomTextBox.TabIndex = 32
        Me.FilterBottomTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FilterTopTextBox
        '
        Me.FilterTopTextBox.Location = New System.Drawing.Point(96, 145)
        Me.FilterTopTextBox.MaxLength = 4
        Me.FilterTopTextBox.Multiline = True
        Me.FilterTopTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695026)
        Me.FilterTopTextBox.Size = New System.Drawing.Size(37, 21)
        Me.FilterTopTextBox.TabIndex = 31
        Me.FilterTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(183, 149)
        Me.TotalLabel.Name = Global.Resources.CharTable.Decrypt(1261223233)
        Me.TotalLabel.Size = New System.Drawing.Size(55, 21)
        Me.TotalLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694795)
        '
        'FilterGravelBottomTextBox
        '
        Me.FilterGravelBottomTextBox.Location = New System.Drawing.Point(144, 145)
        Me.FilterGravelBottomTextBox.MaxLength = 4
        Me.FilterGravelBottomTextBox.Multiline = True
        Me.FilterGravelBottomTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694797)
        Me.FilterGravelBottomTextBox.Size = New System.Drawing.Size(37, 21)
        Me.FilterGravelBottomTextBox.TabIndex = 27
        Me.FilterGravelBottomTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FilterGravelTopTextBox
        '
        Me.FilterGravelTopTextBox.Location = New System.Drawing.Point(96, 145)
        Me.FilterGravelTopTextBox.MaxLength = 4
        Me.FilterGravelTopTextBox.Multiline = True
        Me.FilterGravelTopTextBox.Name = Global.Resources.StringDecoder.GetString(1261223271)
        Me.FilterGravelTopTextBox.Size = New System.Drawing.Size(37, 21)
        Me.FilterGravelTopTextBox.TabIndex = 26
        Me.FilterGravelTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BentoniteBottomTextBox
        '
        Me.BentoniteBottomTextBox.Location = New System.Drawing.Point(144, 145)
        Me.BentoniteBottomTextBox.MaxLength = 4
        Me.BentoniteBottomTextBox.Multiline = True
        Me.BentoniteBottomTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223254)
        Me.BentoniteBottomTextBox.Size = New System.Drawing.Size(37, 21)
        Me.BentoniteBottomTextBox.TabIndex = 25
        Me.BentoniteBottomTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BentoniteTopTextBox
        '
        Me.BentoniteTopTextBox.Location = New System.Drawing.Point(96, 145)
        Me.BentoniteTopTextBox.MaxLength = 4
        Me.BentoniteTopTextBox.Multiline = True
        Me.BentoniteTopTextBox.Name = Global.Resources.CharTable.Decrypt(1261223232)
        Me.BentoniteTopTextBox.Size = New System.Drawing.Size(37, 21)
        Me.BentoniteTopTextBox.TabIndex = 24
        Me.BentoniteTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AddressLabel
        '
        Me.AddressLabel.Location = New System.Drawing.Point(183, 147)
        Me.AddressLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694796)
        Me.AddressLabel.Size = New System.Drawing.Size(52, 21)
        Me.AddressLabel.Text = Global.Resources.StringDecoder3.GetString(1261223250)
        '
        'CasingBottomTextBox
        '
        Me.CasingBottomTextBox.Location = New System.Drawing.Point(144, 145)
        Me.CasingBottomTextBox.MaxLength = 4
        Me.CasingBottomTextBox.Multiline = True
        Me.CasingBottomTextBox.Name = Global.Resources.CharTable.Decrypt(1261223235)
        Me.CasingBottomTextBox.Size = New System.Drawing.Size(37, 21)
        Me.CasingBottomTextBox.TabIndex = 23
        Me.CasingBottomTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CommentLabel
        '
        Me.CommentLabel.Location = New System.Drawing.Point(135, 146)
        Me.CommentLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694799)
        Me.CommentLabel.Size = New System.Drawing.Size(11, 21)
        Me.CommentLabel.Text = Global.Resources.StringDecoder3.GetString(1261223261)
        '
        'CasingTopTextBox
        '
        Me.CasingTopTextBox.Location = New System.Drawing.Point(96, 145)
        Me.CasingTopTextBox.MaxLength = 4
        Me.CasingTopTextBox.Multiline = True
        Me.CasingTopTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223249)
        Me.CasingTopTextBox.Size = New System.Drawing.Size(37, 21)
        Me.CasingTopTextBox.TabIndex = 22
        Me.CasingTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DetailItemLabel
        '
        Me.DetailItemLabel.Location = New System.Drawing.Point(3, 146)
        Me.DetailItemLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223248)
        Me.DetailItemLabel.Size = New System.Drawing.Size(101, 21)
        Me.DetailItemLabel.Text = Global.Resources.StringDecoder.GetString(1261223270)
        '
        'EcUnitButton
        '
        Me.EcUnitButton.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 9.0!, System.Drawing.FontStyle.Regular)
        Me.EcUnitButton.Location = New System.Drawing.Point(192, 102)
        Me.EcUnitButton.Name = Global.Resources.CharTable.Decrypt(1261223234)
        Me.EcUnitButton.Size = New System.Drawing.Size(43, 21)
        Me.EcUnitButton.TabIndex = 19
        Me.EcUnitButton.Text = Global.Resources.CharTable.Decrypt(1261223245)
        '
        'EcTextBox
        '
        Me.EcTextBox.Location = New System.Drawing.Point(141, 102)
        Me.EcTextBox.MaxLength = 6
        Me.EcTextBox.Multiline = True
        Me.EcTextBox.Name = Global.Resources.StringDecoder.GetString(1261223265)
        Me.EcTextBox.Size = New System.Drawing.Size(53, 21)
        Me.EcTextBox.TabIndex = 17
        Me.EcTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EcDecimalTextBox
        '
        Me.EcDecimalTextBox.Location = New System.Drawing.Point(176, 102)
        Me.EcDecimalTextBox.MaxLength = 1
        Me.EcDecimalTextBox.Multiline = True
        Me.EcDecimalTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694794)
        Me.EcDecimalTextBox.Size = New System.Drawing.Size(17, 21)
        Me.EcDecimalTextBox.TabIndex = 18
        '
        'FilterLabel
        '
        Me.FilterLabel.Location = New System.Drawing.Point(171, 104)
        Me.FilterLabel.Name = Global.Resources.StringDecoder3.GetString(1261222942)
        Me.FilterLabel.Size = New System.Drawing.Size(10, 20)
        Me.FilterLabel.Text = Global.Resources.CharTable.Decrypt(1261223088)
        '
        'SearchLabel
        '
        Me.SearchLabel.Location = New System.Drawing.Point(124, 104)
        Me.SearchLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490694789)
        Me.SearchLabel.Size = New System.Drawing.Size(25, 21)
        Me.SearchLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694798)
        '
        'AddressLabel2
        '
        Me.AddressLabel2.Location = New System.Drawing.Point(109, 104)
        Me.AddressLabel2.Name = Global.Resources.StringDecoder3.GetString(1261222959)
        Me.AddressLabel2.Size = New System.Drawing.Size(31, 21)
        Me.AddressLabel2.Text = Global.Resources.CharTable.Decrypt(1261223244)
        '
        'WorkingWaterTextBox
        '
        Me.WorkingWaterTextBox.Location = New System.Drawing.Point(72, 102)
        Me.WorkingWaterTextBox.MaxLength = 5
        Me.WorkingWaterTextBox.Multiline = True
        Me.WorkingWaterTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694793)
        Me.WorkingWaterTextBox.Size = New System.Drawing.Size(37, 21)
        Me.WorkingWaterTextBox.TabIndex = 16
        Me.WorkingWaterTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(4, 104)
        Me.NameLabel.Name = Global.Resources.StringDecoder2.Decode(1261223094)
        Me.NameLabel.Size = New System.Drawing.Size(79, 21)
        Me.NameLabel.Text = Global.[Shared].StringDecoder.Decode(490694822)
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(106, 41)
        Me.NameTextBox.MaxLength = 100
        Me.NameTextBox.Name = Global.[Shared].StringDecoder.Decode(490694817)
        Me.NameTextBox.Size = New System.Drawing.Size(120, 21)
        Me.NameTextBox.TabIndex = 1002
        Me.NameTextBox.Visible = False
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(106, 21)
        Me.EmailTextBox.MaxLength = 100
        Me.EmailTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694788)
        Me.EmailTextBox.Size = New System.Drawing.Size(120, 21)
        Me.EmailTextBox.TabIndex = 1001
        Me.EmailTextBox.Visible = False
        '
        'CategoryComboBox2
        '
        Me.CategoryComboBox2.Location = New System.Drawing.Point(106, 21)
        Me.CategoryComboBox2.Name = Global.[Shared].StringDecoder.Decode(490694816)
        Me.CategoryComboBox2.Size = New System.Drawing.Size(120, 22)
        Me.CategoryComboBox2.TabIndex = 1
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(4, 23)
        Me.TitleLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490694970)
        Me.TitleLabel.Size = New System.Drawing.Size(102, 20)
        Me.TitleLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490694792)
        '
        'StatusComboBox
        '
        Me.StatusComboBox.Location = New System.Drawing.Point(106, 40)
        Me.StatusComboBox.Name = Global.Resources.StringDecoder3.GetString(1261223260)
        Me.StatusComboBox.Size = New System.Drawing.Size(120, 22)
        Me.StatusComboBox.TabIndex = 2
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(4, 41)
        Me.DescriptionLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223251)
        Me.DescriptionLabel.Size = New System.Drawing.Size(89, 20)
        Me.DescriptionLabel.Text = Global.Resources.StringDecoder.GetString(1261223264)
        '
        'LatitudeDecimalTextBox
        '
        Me.LatitudeDecimalTextBox.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.LatitudeDecimalTextBox.Location = New System.Drawing.Point(88, 79)
        Me.LatitudeDecimalTextBox.MaxLength = 6
        Me.LatitudeDecimalTextBox.Multiline = True
        Me.LatitudeDecimalTextBox.Name = Global.Resources.StringDecoder.GetString(1261223267)
        Me.LatitudeDecimalTextBox.Size = New System.Drawing.Size(42, 21)
        Me.LatitudeDecimalTextBox.TabIndex = 12
        '
        'GpsButton
        '
        Me.GpsButton.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 9.0!, System.Drawing.FontStyle.Regular)
        Me.GpsButton.Location = New System.Drawing.Point(4, 79)
        Me.GpsButton.Name = Global.[Shared].StringDecoder.Decode(490694819)
        Me.GpsButton.Size = New System.Drawing.Size(29, 21)
        Me.GpsButton.TabIndex = 9
        Me.GpsButton.Text = Global.[Shared].StringDecoder.Decode(490694818)
        '
        'LatitudeNsButton
        '
        Me.LatitudeNsButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 9.0!, System.Drawing.FontStyle.Regular)
        Me.LatitudeNsButton.Location = New System.Drawing.Point(36, 79)
        Me.LatitudeNsButton.Name = Global.Resources.StringDecoder2.Decode(1261223252)
        Me.LatitudeNsButton.Size = New System.Drawing.Size(18, 21)
        Me.LatitudeNsButton.TabIndex = 10
        Me.LatitudeNsButton.Text = Global.Resources.StringDecoder2.Decode(1261223255)
        '
        'LongitudeEwButton
        '
        Me.LongitudeEwButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 9.0!, System.Drawing.FontStyle.Regular)
        Me.LongitudeEwButton.Location = New System.Drawing.Point(138, 79)
        Me.LongitudeEwButton.Name = Global.[Shared].StringDecoder3.DecodeString(490694791)
        Me.LongitudeEwButton.Size = New System.Drawing.Size(18, 21)
        Me.LongitudeEwButton.TabIndex = 13
        Me.LongitudeEwButton.Text = Global.[Shared].StringDecoder3.DecodeString(490694790)
        '
        'LongitudeTextBox
        '
        Me.LongitudeTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.LongitudeTextBox.Location = New System.Drawing.Point(154, 79)
        Me.LongitudeTextBox.MaxLength = 3
        Me.LongitudeTextBox.Multiline = True
        Me.LongitudeTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223250)
        Me.LongitudeTextBox.Size = New System.Drawing.Size(30, 21)
        Me.LongitudeTextBox.TabIndex = 14
        Me.LongitudeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LongitudeDecimalTextBox
        '
        Me.LongitudeDecimalTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 8.0!, System.Drawing.FontStyle.Regular)
        Me.LongitudeDecimalTextBox.Location = New System.Drawing.Point(189, 79)
        Me.LongitudeDecimalTextBox.MaxLength = 6
        Me.LongitudeDecimalTextBox.Multiline = True
        Me.LongitudeDecimalTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694795)
        Me.LongitudeDecimalTextBox.Size = New System.Drawing.Size(42, 21)
        Me.LongitudeDecimalTextBox.TabIndex = 15
        '
        'PhoneLabel
        '
        Me.PhoneLabel.Location = New System.Drawing.Point(184, 80)
        Me.PhoneLabel.Name = Global.Resources.CharTable.Decrypt(1261223023)
        Me.PhoneLabel.Size = New System.Drawing.Size(10, 20)
        Me.PhoneLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695027)
        '
        'LatitudeTextBox
        '
        Me.LatitudeTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.LatitudeTextBox.Location = New System.Drawing.Point(53, 79)
        Me.LatitudeTextBox.MaxLength = 2
        Me.LatitudeTextBox.Multiline = True
        Me.LatitudeTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694785)
        Me.LatitudeTextBox.Size = New System.Drawing.Size(30, 21)
        Me.LatitudeTextBox.TabIndex = 11
        Me.LatitudeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ZipLabel
        '
        Me.ZipLabel.Location = New System.Drawing.Point(83, 80)
        Me.ZipLabel.Name = Global.Resources.CharTable.Decrypt(1261222949)
        Me.ZipLabel.Size = New System.Drawing.Size(10, 20)
        Me.ZipLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695027)
        '
        'GroundLevelPlusMinusButton
        '
        Me.GroundLevelPlusMinusButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 9.0!, System.Drawing.FontStyle.Regular)
        Me.GroundLevelPlusMinusButton.Location = New System.Drawing.Point(106, 59)
        Me.GroundLevelPlusMinusButton.Name = Global.Resources.CharTable.Decrypt(1261223247)
        Me.GroundLevelPlusMinusButton.Size = New System.Drawing.Size(16, 21)
        Me.GroundLevelPlusMinusButton.TabIndex = 3
        Me.GroundLevelPlusMinusButton.Text = Global.Resources.StringDecoder.GetString(1261223266)
        '
        'EmailLabel
        '
        Me.EmailLabel.Location = New System.Drawing.Point(181, 61)
        Me.EmailLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694794)
        Me.EmailLabel.Size = New System.Drawing.Size(52, 21)
        Me.EmailLabel.Text = Global.Resources.StringDecoder3.GetString(1261223263)
        '
        'GroundLevelTextBox
        '
        Me.GroundLevelTextBox.Location = New System.Drawing.Point(120, 59)
        Me.GroundLevelTextBox.MaxLength = 4
        Me.GroundLevelTextBox.Multiline = True
        Me.GroundLevelTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694784)
        Me.GroundLevelTextBox.Size = New System.Drawing.Size(37, 21)
        Me.GroundLevelTextBox.TabIndex = 4
        Me.GroundLevelTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AgeLabel
        '
        Me.AgeLabel.Location = New System.Drawing.Point(4, 61)
        Me.AgeLabel.Name = Global.Resources.StringDecoder3.GetString(1261223262)
        Me.AgeLabel.Size = New System.Drawing.Size(180, 21)
        Me.AgeLabel.Text = Global.[Shared].StringDecoder.Decode(490694845)
        '
        'WebsiteLabel
        '
        Me.WebsiteLabel.Location = New System.Drawing.Point(142, 3)
        Me.WebsiteLabel.Name = Global.Resources.StringDecoder.GetString(1261223277)
        Me.WebsiteLabel.Size = New System.Drawing.Size(95, 20)
        Me.WebsiteLabel.Text = Global.Resources.StringDecoder2.Decode(1261223126)
        '
        'FaxLabel
        '
        Me.FaxLabel.Location = New System.Drawing.Point(98, 3)
        Me.FaxLabel.Name = Global.[Shared].StringDecoder3.DecodeString(490695061)
        Me.FaxLabel.Size = New System.Drawing.Size(49, 21)
        Me.FaxLabel.Text = Global.[Shared].StringDecoder2.DecodeString(490695084)
        '
        'RegionLabel
        '
        Me.RegionLabel.Location = New System.Drawing.Point(59, 3)
        Me.RegionLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223261)
        Me.RegionLabel.Size = New System.Drawing.Size(62, 20)
        Me.RegionLabel.Text = Global.Resources.StringDecoder.GetString(1261223276)
        '
        'CountryLabel
        '
        Me.CountryLabel.Location = New System.Drawing.Point(2, 3)
        Me.CountryLabel.Name = Global.Resources.StringDecoder.GetString(1261223140)
        Me.CountryLabel.Size = New System.Drawing.Size(60, 21)
        Me.CountryLabel.Text = Global.Resources.StringDecoder2.Decode(1261223245)
        '
        'StateLabel
        '
        Me.StateLabel.Location = New System.Drawing.Point(228, 106)
        Me.StateLabel.Name = Global.Resources.StringDecoder3.GetString(1261223257)
        Me.StateLabel.Size = New System.Drawing.Size(10, 21)
        Me.StateLabel.Text = Global.Resources.CharTable.Decrypt(1261223246)
        '
        'CityLabel
        '
        Me.CityLabel.Location = New System.Drawing.Point(129, 79)
        Me.CityLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223260)
        Me.CityLabel.Size = New System.Drawing.Size(10, 21)
        Me.CityLabel.Text = Global.Resources.StringDecoder.GetString(1261223279)
        '
        'GroundLevelDecimalTextBox
        '
        Me.GroundLevelDecimalTextBox.Location = New System.Drawing.Point(163, 59)
        Me.GroundLevelDecimalTextBox.MaxLength = 1
        Me.GroundLevelDecimalTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223254)
        Me.GroundLevelDecimalTextBox.Size = New System.Drawing.Size(17, 21)
        Me.GroundLevelDecimalTextBox.TabIndex = 5
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(158, 61)
        Me.StatusLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490695085)
        Me.StatusLabel.Size = New System.Drawing.Size(10, 20)
        Me.StatusLabel.Text = Global.Resources.StringDecoder3.GetString(1261223239)
        '
        'DrillingEntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ContentPanel)
        Me.KeyPreview = True
        Me.Menu = Me._mainMenu
        Me.Name = Global.[Shared].StringDecryptor.DecodeString(1261223263)
        Me.Text = Global.Resources.StringDecoder2.Decode(1261223249)
        Me.ContentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
End Namespace
