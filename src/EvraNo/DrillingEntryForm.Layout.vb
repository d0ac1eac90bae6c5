Namespace EvraNo
Partial Public Class DrillingEntryForm
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents FaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailTextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' With CloseButton it forms the footer row at y 246. Their tab indices, 36 and 37, are the
    ''' highest among the visible controls.
    ''' </summary>
    Friend WithEvents ResetButton2 As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents CategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents CancelButton2 As System.Windows.Forms.Button
    Friend WithEvents NotesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents AddressTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents FirstNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LastNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressLabel As System.Windows.Forms.Label
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CommentLabel As System.Windows.Forms.Label
    Friend WithEvents MiddleNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MiddleNameLabel As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilterLabel As System.Windows.Forms.Label
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents AddressLabel2 As System.Windows.Forms.Label
    Friend WithEvents PhoneTextBox2 As System.Windows.Forms.TextBox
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
    Friend WithEvents StatusComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents SearchTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Limited to two characters. It starts the row at y 79, whose boxes and buttons take tab stops
    ''' 9 to 15.
    ''' </summary>
    Friend WithEvents ZipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ZipLabel As System.Windows.Forms.Label
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Right-aligned and limited to four characters, like most numeric boxes on this form.
    ''' </summary>
    Friend WithEvents AgeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AgeLabel As System.Windows.Forms.Label
    Friend WithEvents WebsiteLabel As System.Windows.Forms.Label
    Friend WithEvents FaxLabel As System.Windows.Forms.Label
    Friend WithEvents RegionLabel As System.Windows.Forms.Label
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents CityLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' A one-character box and, unlike the other short entry boxes, not multiline.
    ''' </summary>
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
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
        Me.FaxTextBox = New System.Windows.Forms.TextBox()
        Me.EmailTextBox2 = New System.Windows.Forms.TextBox()
        Me.ResetButton2 = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.DiscountTextBox = New System.Windows.Forms.TextBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.CancelButton2 = New System.Windows.Forms.Button()
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.TotalTextBox = New System.Windows.Forms.TextBox()
        Me.TaxTextBox = New System.Windows.Forms.TextBox()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.NameTextBox2 = New System.Windows.Forms.TextBox()
        Me.AddressTextBox2 = New System.Windows.Forms.TextBox()
        Me.FirstNameTextBox = New System.Windows.Forms.TextBox()
        Me.LastNameTextBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.MiddleNameTextBox = New System.Windows.Forms.TextBox()
        Me.MiddleNameLabel = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.FilterTextBox = New System.Windows.Forms.TextBox()
        Me.FilterLabel = New System.Windows.Forms.Label()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.AddressLabel2 = New System.Windows.Forms.Label()
        Me.PhoneTextBox2 = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.CategoryComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.StatusComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.SearchTextBox2 = New System.Windows.Forms.TextBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.PhoneTextBox = New System.Windows.Forms.TextBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.ZipTextBox = New System.Windows.Forms.TextBox()
        Me.ZipLabel = New System.Windows.Forms.Label()
        Me.SubmitButton = New System.Windows.Forms.Button()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.AgeTextBox = New System.Windows.Forms.TextBox()
        Me.AgeLabel = New System.Windows.Forms.Label()
        Me.WebsiteLabel = New System.Windows.Forms.Label()
        Me.FaxLabel = New System.Windows.Forms.Label()
        Me.RegionLabel = New System.Windows.Forms.Label()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.CityTextBox = New System.Windows.Forms.TextBox()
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
        Me.ContentPanel.Controls.Add(Me.FaxTextBox)
        Me.ContentPanel.Controls.Add(Me.EmailTextBox2)
        Me.ContentPanel.Controls.Add(Me.ResetButton2)
        Me.ContentPanel.Controls.Add(Me.CloseButton)
        Me.ContentPanel.Controls.Add(Me.CategoryComboBox)
        Me.ContentPanel.Controls.Add(Me.ApplyButton)
        Me.ContentPanel.Controls.Add(Me.NotesLabel)
        Me.ContentPanel.Controls.Add(Me.DiscountTextBox)
        Me.ContentPanel.Controls.Add(Me.TaxLabel)
        Me.ContentPanel.Controls.Add(Me.CancelButton2)
        Me.ContentPanel.Controls.Add(Me.NotesTextBox)
        Me.ContentPanel.Controls.Add(Me.TotalTextBox)
        Me.ContentPanel.Controls.Add(Me.TaxTextBox)
        Me.ContentPanel.Controls.Add(Me.TotalLabel)
        Me.ContentPanel.Controls.Add(Me.NameTextBox2)
        Me.ContentPanel.Controls.Add(Me.AddressTextBox2)
        Me.ContentPanel.Controls.Add(Me.FirstNameTextBox)
        Me.ContentPanel.Controls.Add(Me.LastNameTextBox)
        Me.ContentPanel.Controls.Add(Me.AddressLabel)
        Me.ContentPanel.Controls.Add(Me.CommentTextBox)
        Me.ContentPanel.Controls.Add(Me.CommentLabel)
        Me.ContentPanel.Controls.Add(Me.MiddleNameTextBox)
        Me.ContentPanel.Controls.Add(Me.MiddleNameLabel)
        Me.ContentPanel.Controls.Add(Me.OkButton)
        Me.ContentPanel.Controls.Add(Me.SearchTextBox)
        Me.ContentPanel.Controls.Add(Me.FilterTextBox)
        Me.ContentPanel.Controls.Add(Me.FilterLabel)
        Me.ContentPanel.Controls.Add(Me.SearchLabel)
        Me.ContentPanel.Controls.Add(Me.AddressLabel2)
        Me.ContentPanel.Controls.Add(Me.PhoneTextBox2)
        Me.ContentPanel.Controls.Add(Me.NameLabel)
        Me.ContentPanel.Controls.Add(Me.NameTextBox)
        Me.ContentPanel.Controls.Add(Me.EmailTextBox)
        Me.ContentPanel.Controls.Add(Me.CategoryComboBox2)
        Me.ContentPanel.Controls.Add(Me.TitleLabel)
        Me.ContentPanel.Controls.Add(Me.StatusComboBox)
        Me.ContentPanel.Controls.Add(Me.DescriptionLabel)
        Me.ContentPanel.Controls.Add(Me.SearchTextBox2)
        Me.ContentPanel.Controls.Add(Me.SaveButton)
        Me.ContentPanel.Controls.Add(Me.CancelButton)
        Me.ContentPanel.Controls.Add(Me.ResetButton)
        Me.ContentPanel.Controls.Add(Me.PhoneTextBox)
        Me.ContentPanel.Controls.Add(Me.AddressTextBox)
        Me.ContentPanel.Controls.Add(Me.PhoneLabel)
        Me.ContentPanel.Controls.Add(Me.ZipTextBox)
        Me.ContentPanel.Controls.Add(Me.ZipLabel)
        Me.ContentPanel.Controls.Add(Me.SubmitButton)
        Me.ContentPanel.Controls.Add(Me.EmailLabel)
        Me.ContentPanel.Controls.Add(Me.AgeTextBox)
        Me.ContentPanel.Controls.Add(Me.AgeLabel)
        Me.ContentPanel.Controls.Add(Me.WebsiteLabel)
        Me.ContentPanel.Controls.Add(Me.FaxLabel)
        Me.ContentPanel.Controls.Add(Me.RegionLabel)
        Me.ContentPanel.Controls.Add(Me.CountryLabel)
        Me.ContentPanel.Controls.Add(Me.StateLabel)
        Me.ContentPanel.Controls.Add(Me.CityLabel)
        Me.ContentPanel.Controls.Add(Me.CityTextBox)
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
        'FaxTextBox
        '
        Me.FaxTextBox.Location = New System.Drawing.Point(153, 145)
        Me.FaxTextBox.MaxLength = 1
        Me.FaxTextBox.Multiline = True
        Me.FaxTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695025)
        Me.FaxTextBox.Size = New System.Drawing.Size(17, 21)
        Me.FaxTextBox.TabIndex = 34
        '
        'EmailTextBox2
        '
        Me.EmailTextBox2.Location = New System.Drawing.Point(103, 145)
        Me.EmailTextBox2.MaxLength = 5
        Me.EmailTextBox2.Multiline = True
        Me.EmailTextBox2.Name = Global.[Shared].StringDecoder3.DecodeString(490694793)
        Me.EmailTextBox2.Size = New System.Drawing.Size(44, 21)
        Me.EmailTextBox2.TabIndex = 33
        Me.EmailTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ResetButton2
        '
        Me.ResetButton2.Location = New System.Drawing.Point(125, 246)
        Me.ResetButton2.Name = Global.[Shared].StringDecoder.Decode(490694826)
        Me.ResetButton2.Size = New System.Drawing.Size(110, 19)
        Me.ResetButton2.TabIndex = 37
        Me.ResetButton2.Text = Global.[Shared].StringDecoder.Decode(490694821)
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(4, 246)
        Me.CloseButton.Name = Global.Resources.StringDecoder.GetString(1261223269)
        Me.CloseButton.Size = New System.Drawing.Size(111, 19)
        Me.CloseButton.TabIndex = 36
        Me.CloseButton.Text = Global.Resources.StringDecoder.GetString(1261223268)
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
        'DiscountTextBox
        '
        Me.DiscountTextBox.Location = New System.Drawing.Point(153, 145)
        Me.DiscountTextBox.MaxLength = 1
        Me.DiscountTextBox.Multiline = True
        Me.DiscountTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694792)
        Me.DiscountTextBox.Size = New System.Drawing.Size(17, 21)
        Me.DiscountTextBox.TabIndex = 30
        '
        'TaxLabel
        '
        Me.TaxLabel.Location = New System.Drawing.Point(148, 147)
        Me.TaxLabel.Name = Global.Resources.StringDecoder2.Decode(1261223242)
        Me.TaxLabel.Size = New System.Drawing.Size(10, 20)
        Me.TaxLabel.Text = Global.[Shared].StringDecoder.Decode(490694820)
        '
        'CancelButton2
        '
        Me.CancelButton2.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 9.0!, System.Drawing.FontStyle.Regular)
        Me.CancelButton2.Location = New System.Drawing.Point(96, 145)
        Me.CancelButton2.Name = Global.[Shared].StringDecoder2.DecodeString(490695024)
        Me.CancelButton2.Size = New System.Drawing.Size(16, 21)
        Me.CancelButton2.TabIndex = 28
        Me.CancelButton2.Text = Global.[Shared].StringDecoder2.DecodeString(490695027)
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Location = New System.Drawing.Point(110, 145)
        Me.NotesTextBox.MaxLength = 4
        Me.NotesTextBox.Multiline = True
        Me.NotesTextBox.Name = Global.[Shared].StringDecoder.Decode(490694823)
        Me.NotesTextBox.Size = New System.Drawing.Size(37, 21)
        Me.NotesTextBox.TabIndex = 29
        Me.NotesTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotalTextBox
        '
        Me.TotalTextBox.Location = New System.Drawing.Point(144, 145)
        Me.TotalTextBox.MaxLength = 4
        Me.TotalTextBox.Multiline = True
        Me.TotalTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223253)
        Me.TotalTextBox.Size = New System.Drawing.Size(37, 21)
        Me.TotalTextBox.TabIndex = 32
        Me.TotalTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TaxTextBox
        '
        Me.TaxTextBox.Location = New System.Drawing.Point(96, 145)
        Me.TaxTextBox.MaxLength = 4
        Me.TaxTextBox.Multiline = True
        Me.TaxTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490695026)
        Me.TaxTextBox.Size = New System.Drawing.Size(37, 21)
        Me.TaxTextBox.TabIndex = 31
        Me.TaxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(183, 149)
        Me.TotalLabel.Name = Global.Resources.CharTable.Decrypt(1261223233)
        Me.TotalLabel.Size = New System.Drawing.Size(55, 21)
        Me.TotalLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490694795)
        '
        'NameTextBox2
        '
        Me.NameTextBox2.Location = New System.Drawing.Point(144, 145)
        Me.NameTextBox2.MaxLength = 4
        Me.NameTextBox2.Multiline = True
        Me.NameTextBox2.Name = Global.[Shared].StringDecoder2.DecodeString(490694797)
        Me.NameTextBox2.Size = New System.Drawing.Size(37, 21)
        Me.NameTextBox2.TabIndex = 27
        Me.NameTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AddressTextBox2
        '
        Me.AddressTextBox2.Location = New System.Drawing.Point(96, 145)
        Me.AddressTextBox2.MaxLength = 4
        Me.AddressTextBox2.Multiline = True
        Me.AddressTextBox2.Name = Global.Resources.StringDecoder.GetString(1261223271)
        Me.AddressTextBox2.Size = New System.Drawing.Size(37, 21)
        Me.AddressTextBox2.TabIndex = 26
        Me.AddressTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FirstNameTextBox
        '
        Me.FirstNameTextBox.Location = New System.Drawing.Point(144, 145)
        Me.FirstNameTextBox.MaxLength = 4
        Me.FirstNameTextBox.Multiline = True
        Me.FirstNameTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223254)
        Me.FirstNameTextBox.Size = New System.Drawing.Size(37, 21)
        Me.FirstNameTextBox.TabIndex = 25
        Me.FirstNameTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LastNameTextBox
        '
        Me.LastNameTextBox.Location = New System.Drawing.Point(96, 145)
        Me.LastNameTextBox.MaxLength = 4
        Me.LastNameTextBox.Multiline = True
        Me.LastNameTextBox.Name = Global.Resources.CharTable.Decrypt(1261223232)
        Me.LastNameTextBox.Size = New System.Drawing.Size(37, 21)
        Me.LastNameTextBox.TabIndex = 24
        Me.LastNameTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AddressLabel
        '
        Me.AddressLabel.Location = New System.Drawing.Point(183, 147)
        Me.AddressLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694796)
        Me.AddressLabel.Size = New System.Drawing.Size(52, 21)
        Me.AddressLabel.Text = Global.Resources.StringDecoder3.GetString(1261223250)
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(144, 145)
        Me.CommentTextBox.MaxLength = 4
        Me.CommentTextBox.Multiline = True
        Me.CommentTextBox.Name = Global.Resources.CharTable.Decrypt(1261223235)
        Me.CommentTextBox.Size = New System.Drawing.Size(37, 21)
        Me.CommentTextBox.TabIndex = 23
        Me.CommentTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CommentLabel
        '
        Me.CommentLabel.Location = New System.Drawing.Point(135, 146)
        Me.CommentLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694799)
        Me.CommentLabel.Size = New System.Drawing.Size(11, 21)
        Me.CommentLabel.Text = Global.Resources.StringDecoder3.GetString(1261223261)
        '
        'MiddleNameTextBox
        '
        Me.MiddleNameTextBox.Location = New System.Drawing.Point(96, 145)
        Me.MiddleNameTextBox.MaxLength = 4
        Me.MiddleNameTextBox.Multiline = True
        Me.MiddleNameTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223249)
        Me.MiddleNameTextBox.Size = New System.Drawing.Size(37, 21)
        Me.MiddleNameTextBox.TabIndex = 22
        Me.MiddleNameTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MiddleNameLabel
        '
        Me.MiddleNameLabel.Location = New System.Drawing.Point(3, 146)
        Me.MiddleNameLabel.Name = Global.[Shared].StringDecryptor.DecodeString(1261223248)
        Me.MiddleNameLabel.Size = New System.Drawing.Size(101, 21)
        Me.MiddleNameLabel.Text = Global.Resources.StringDecoder.GetString(1261223270)
        '
        'OkButton
        '
        Me.OkButton.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 9.0!, System.Drawing.FontStyle.Regular)
        Me.OkButton.Location = New System.Drawing.Point(192, 102)
        Me.OkButton.Name = Global.Resources.CharTable.Decrypt(1261223234)
        Me.OkButton.Size = New System.Drawing.Size(43, 21)
        Me.OkButton.TabIndex = 19
        Me.OkButton.Text = Global.Resources.CharTable.Decrypt(1261223245)
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Location = New System.Drawing.Point(141, 102)
        Me.SearchTextBox.MaxLength = 6
        Me.SearchTextBox.Multiline = True
        Me.SearchTextBox.Name = Global.Resources.StringDecoder.GetString(1261223265)
        Me.SearchTextBox.Size = New System.Drawing.Size(53, 21)
        Me.SearchTextBox.TabIndex = 17
        Me.SearchTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FilterTextBox
        '
        Me.FilterTextBox.Location = New System.Drawing.Point(176, 102)
        Me.FilterTextBox.MaxLength = 1
        Me.FilterTextBox.Multiline = True
        Me.FilterTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694794)
        Me.FilterTextBox.Size = New System.Drawing.Size(17, 21)
        Me.FilterTextBox.TabIndex = 18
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
        'PhoneTextBox2
        '
        Me.PhoneTextBox2.Location = New System.Drawing.Point(72, 102)
        Me.PhoneTextBox2.MaxLength = 5
        Me.PhoneTextBox2.Multiline = True
        Me.PhoneTextBox2.Name = Global.[Shared].StringDecoder2.DecodeString(490694793)
        Me.PhoneTextBox2.Size = New System.Drawing.Size(37, 21)
        Me.PhoneTextBox2.TabIndex = 16
        Me.PhoneTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'SearchTextBox2
        '
        Me.SearchTextBox2.Font = New System.Drawing.Font(Global.Resources.CharTable.Decrypt(1261223021), 8.0!, System.Drawing.FontStyle.Regular)
        Me.SearchTextBox2.Location = New System.Drawing.Point(88, 79)
        Me.SearchTextBox2.MaxLength = 6
        Me.SearchTextBox2.Multiline = True
        Me.SearchTextBox2.Name = Global.Resources.StringDecoder.GetString(1261223267)
        Me.SearchTextBox2.Size = New System.Drawing.Size(42, 21)
        Me.SearchTextBox2.TabIndex = 12
        '
        'SaveButton
        '
        Me.SaveButton.Font = New System.Drawing.Font(Global.Resources.StringDecoder.GetString(1261223031), 9.0!, System.Drawing.FontStyle.Regular)
        Me.SaveButton.Location = New System.Drawing.Point(4, 79)
        Me.SaveButton.Name = Global.[Shared].StringDecoder.Decode(490694819)
        Me.SaveButton.Size = New System.Drawing.Size(29, 21)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = Global.[Shared].StringDecoder.Decode(490694818)
        '
        'CancelButton
        '
        Me.CancelButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder2.DecodeString(490695076), 9.0!, System.Drawing.FontStyle.Regular)
        Me.CancelButton.Location = New System.Drawing.Point(36, 79)
        Me.CancelButton.Name = Global.Resources.StringDecoder2.Decode(1261223252)
        Me.CancelButton.Size = New System.Drawing.Size(18, 21)
        Me.CancelButton.TabIndex = 10
        Me.CancelButton.Text = Global.Resources.StringDecoder2.Decode(1261223255)
        '
        'ResetButton
        '
        Me.ResetButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 9.0!, System.Drawing.FontStyle.Regular)
        Me.ResetButton.Location = New System.Drawing.Point(138, 79)
        Me.ResetButton.Name = Global.[Shared].StringDecoder3.DecodeString(490694791)
        Me.ResetButton.Size = New System.Drawing.Size(18, 21)
        Me.ResetButton.TabIndex = 13
        Me.ResetButton.Text = Global.[Shared].StringDecoder3.DecodeString(490694790)
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.PhoneTextBox.Location = New System.Drawing.Point(154, 79)
        Me.PhoneTextBox.MaxLength = 3
        Me.PhoneTextBox.Multiline = True
        Me.PhoneTextBox.Name = Global.[Shared].StringDecryptor.DecodeString(1261223250)
        Me.PhoneTextBox.Size = New System.Drawing.Size(30, 21)
        Me.PhoneTextBox.TabIndex = 14
        Me.PhoneTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder3.DecodeString(490695080), 8.0!, System.Drawing.FontStyle.Regular)
        Me.AddressTextBox.Location = New System.Drawing.Point(189, 79)
        Me.AddressTextBox.MaxLength = 6
        Me.AddressTextBox.Multiline = True
        Me.AddressTextBox.Name = Global.[Shared].StringDecoder2.DecodeString(490694795)
        Me.AddressTextBox.Size = New System.Drawing.Size(42, 21)
        Me.AddressTextBox.TabIndex = 15
        '
        'PhoneLabel
        '
        Me.PhoneLabel.Location = New System.Drawing.Point(184, 80)
        Me.PhoneLabel.Name = Global.Resources.CharTable.Decrypt(1261223023)
        Me.PhoneLabel.Size = New System.Drawing.Size(10, 20)
        Me.PhoneLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695027)
        '
        'ZipTextBox
        '
        Me.ZipTextBox.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 8.0!, System.Drawing.FontStyle.Regular)
        Me.ZipTextBox.Location = New System.Drawing.Point(53, 79)
        Me.ZipTextBox.MaxLength = 2
        Me.ZipTextBox.Multiline = True
        Me.ZipTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694785)
        Me.ZipTextBox.Size = New System.Drawing.Size(30, 21)
        Me.ZipTextBox.TabIndex = 11
        Me.ZipTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ZipLabel
        '
        Me.ZipLabel.Location = New System.Drawing.Point(83, 80)
        Me.ZipLabel.Name = Global.Resources.CharTable.Decrypt(1261222949)
        Me.ZipLabel.Size = New System.Drawing.Size(10, 20)
        Me.ZipLabel.Text = Global.[Shared].StringDecoder3.DecodeString(490695027)
        '
        'SubmitButton
        '
        Me.SubmitButton.Font = New System.Drawing.Font(Global.[Shared].StringDecoder.Decode(490694962), 9.0!, System.Drawing.FontStyle.Regular)
        Me.SubmitButton.Location = New System.Drawing.Point(106, 59)
        Me.SubmitButton.Name = Global.Resources.CharTable.Decrypt(1261223247)
        Me.SubmitButton.Size = New System.Drawing.Size(16, 21)
        Me.SubmitButton.TabIndex = 3
        Me.SubmitButton.Text = Global.Resources.StringDecoder.GetString(1261223266)
        '
        'EmailLabel
        '
        Me.EmailLabel.Location = New System.Drawing.Point(181, 61)
        Me.EmailLabel.Name = Global.[Shared].StringDecoder2.DecodeString(490694794)
        Me.EmailLabel.Size = New System.Drawing.Size(52, 21)
        Me.EmailLabel.Text = Global.Resources.StringDecoder3.GetString(1261223263)
        '
        'AgeTextBox
        '
        Me.AgeTextBox.Location = New System.Drawing.Point(120, 59)
        Me.AgeTextBox.MaxLength = 4
        Me.AgeTextBox.Multiline = True
        Me.AgeTextBox.Name = Global.[Shared].StringDecoder3.DecodeString(490694784)
        Me.AgeTextBox.Size = New System.Drawing.Size(37, 21)
        Me.AgeTextBox.TabIndex = 4
        Me.AgeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'CityTextBox
        '
        Me.CityTextBox.Location = New System.Drawing.Point(163, 59)
        Me.CityTextBox.MaxLength = 1
        Me.CityTextBox.Name = Global.Resources.StringDecoder2.Decode(1261223254)
        Me.CityTextBox.Size = New System.Drawing.Size(17, 21)
        Me.CityTextBox.TabIndex = 5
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
